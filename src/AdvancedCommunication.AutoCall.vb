' Sends auto-call settings and single commands to a seismograph over the shared `stream`, opens
' the TCP link, polls it for incoming text and sorts the records grid. The command methods share
' one sequence. First `DoContact` runs if no contact exists yet. Then `TCPTimer` is stopped and
' `ReadPort` cleared so polling does not take the device's replies. Then `ActivateSeismograph` is
' called with the serial number typed in `TextBoxSN`, the command bytes are written, and each
' write is also recorded in `CaptureBuffer`. The shared fields (`stream`, `Found`, `ContactMade`,
' `ReadPort`, `Buffer`, `SendData`) carry state between these calls and the timer handler.
Imports System.Threading

Partial Public Class AdvancedCommunication
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Programs each setting as a command line ("R1", "RN", "SN", "FN" and so on) followed by a
    ''' value line taken from the `SetupAutoCall` form. Every line is terminated by a carriage
    ''' return (byte 13).
    ''' </summary>
    Private Sub ProgramAutoCall()

        Dim x As Integer
        Dim tempbyte() As Byte
        ReDim tempbyte(1024)
        Dim k As Integer = 0
        Dim Incoming As String


        ' Contact is only attempted when none exists; a failed search or a user cancel ends the
        ' method before anything is sent.
        If ContactMade = False Then
            DoContact()

            If Found = False Or CancelFind = True Then
                Exit Sub
            End If
        End If

        ' The timer reads from the same stream, so it is stopped here; otherwise it could take the
        ' replies that the read loop below waits for.
        If UseTCP Then
            TCPTimer.Enabled = False
        End If
        ReadPort = False



        ActivateSeismograph(Val(TextBoxSN.Text), stream)

        If Found = False Then
            TextBox1.AppendText("The seismograph did not respond.  The Auto Call programming is canceled." & vbNewLine & vbNewLine)
            Exit Sub
        End If

        StopProcess = False

        Cursor = Cursors.WaitCursor
        Me.Text = ""

        Buffer = ""

        TextBox1.AppendText("Programming auto call settings." & vbNewLine & vbNewLine)

        ' `Found` is checked again after the maintenance-mode exchange. On failure, `GetGo` is
        ' still called before the cursor and `ReadPort` are restored.
        GetMaintenanceMode(stream)

        My.Application.DoEvents()

        If Found = False Then


            GetGo(stream)

            TextBox1.AppendText("Communication failed - please try again." & vbNewLine & vbNewLine)
            StopProcess = False
            Cursor = Cursors.Default
            ReadPort = True
            Exit Sub
        End If

        ' Pass i selects both the command digit (49, 50, 51 are "1", "2", "3") and the text box
        ' whose number follows it.
        For i = 1 To 3

            ReDim SendData(2)
            SendData(0) = 82 ' R
            If i = 1 Then
                TextBox1.AppendText("Writing 1st phone number." & vbNewLine)
                SendData(1) = 49 '1
                CaptureBuffer = CaptureBuffer & "R1" & Chr(13)
            ElseIf i = 2 Then
                TextBox1.AppendText("Writing 2nd phone number." & vbNewLine)
                SendData(1) = 50 '2
                CaptureBuffer = CaptureBuffer & "R2" & Chr(13)
            Else
                TextBox1.AppendText("Writing 3rd phone number." & vbNewLine)
                SendData(1) = 51 '3
                CaptureBuffer = CaptureBuffer & "R3" & Chr(13)
            End If
            SendData(2) = 13
            ' UBound + 1 is the array length, so all three bytes "R", digit and CR are written.
            stream.Write(SendData, 0, UBound(SendData) + 1)
            stream.Flush()

            If i = 1 Then
                ' ReDim to Len gives Len + 1 slots, and after the loop x equals Len + 1, so
                ' `SendData(x - 1)` is the spare last slot that receives the CR. For example,
                ' "5551234" fills indices 0–6 and puts 13 at index 7. Empty text skips the loop,
                ' leaving x = 1, so a lone CR is sent. A character whose Asc code exceeds 255 does
                ' not fit in a Byte and raises an overflow exception.
                ReDim SendData(Len(SetupAutoCall.TextBoxNumber1.Text))
                For x = 1 To Len(SetupAutoCall.TextBoxNumber1.Text)
                    SendData(x - 1) = Asc(Mid(SetupAutoCall.TextBoxNumber1.Text, x, 1))
                Next x
                SendData(x - 1) = 13
            ElseIf i = 2 Then
                ReDim SendData(Len(SetupAutoCall.TextBoxNumber2.Text))
                For x = 1 To Len(SetupAutoCall.TextBoxNumber2.Text)
                    SendData(x - 1) = Asc(Mid(SetupAutoCall.TextBoxNumber2.Text, x, 1))
                Next x
                SendData(x - 1) = 13
            Else
                ReDim SendData(Len(SetupAutoCall.TextBoxNumber3.Text))
                For x = 1 To Len(SetupAutoCall.TextBoxNumber3.Text)
                    SendData(x - 1) = Asc(Mid(SetupAutoCall.TextBoxNumber3.Text, x, 1))
                Next x
                SendData(x - 1) = 13
            End If
            stream.Write(SendData, 0, UBound(SendData) + 1)
            stream.Flush()
        Next i

        TextBox1.AppendText("Writing modem receive string." & vbNewLine)


        ReDim SendData(2)
        SendData(0) = 82 ' R
        SendData(1) = 78 ' N
        SendData(2) = 13
        CaptureBuffer = CaptureBuffer & "RN" & Chr(13)
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()

        ' The receive and send strings use the same copy-then-CR pattern as the phone numbers.
        ReDim SendData(Len(SetupAutoCall.TextBoxReceive.Text))
        For x = 1 To Len(SetupAutoCall.TextBoxReceive.Text)
            SendData(x - 1) = Asc(Mid(SetupAutoCall.TextBoxReceive.Text, x, 1))
        Next x
        SendData(x - 1) = 13
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()

        TextBox1.AppendText("Writing modem send string." & vbNewLine)

        ReDim SendData(2)
        SendData(0) = 83 ' S
        SendData(1) = 78 ' N
        SendData(2) = 13
        CaptureBuffer = CaptureBuffer & "SN" & Chr(13)
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()

        ReDim SendData(Len(SetupAutoCall.TextBoxSend.Text))
        For x = 1 To Len(SetupAutoCall.TextBoxSend.Text)
            SendData(x - 1) = Asc(Mid(SetupAutoCall.TextBoxSend.Text, x, 1))
        Next x
        SendData(x - 1) = 13
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()


        TextBox1.AppendText("Writing default phone number." & vbNewLine)

        ' Five bytes: the chosen number's digit, a space, "PS" and CR. For example, number 2 gives
        ' "2 PS" + CR. If no radio button is checked, the first byte stays 0.
        ReDim SendData(4)
        If SetupAutoCall.RadioButtonNumber1.Checked Then SendData(0) = 49
        If SetupAutoCall.RadioButtonNumber2.Checked Then SendData(0) = 50
        If SetupAutoCall.RadioButtonNumber3.Checked Then SendData(0) = 51
        SendData(1) = 32
        SendData(2) = 80 ' P
        SendData(3) = 83 ' S
        SendData(4) = 13
        ' Unlike the text commands, this line and the delay values are logged as Base64 of the raw
        ' bytes.
        CaptureBuffer = CaptureBuffer & Convert.ToBase64String(SendData)
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()

        TextBox1.AppendText("Writing dial delay." & vbNewLine)

        ' "FN" is sent on its own first, so the firmware's reply can show whether the dial-delay
        ' command exists before any value is written.
        ReDim SendData(2)
        SendData(0) = 70 ' F
        SendData(1) = 78 ' N
        SendData(2) = 13
        CaptureBuffer = CaptureBuffer & "FN" & Chr(13)
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()

        Buffer = ""
        Incoming = ""
        ' `DateAndTime.Timer` counts seconds since midnight, so the loop collects replies for
        ' about three seconds. `DoEvents` keeps the form responsive meanwhile.
        Start = DateAndTime.Timer
        Do
            My.Application.DoEvents()
            If dataflag() Then
                k = stream.Read(tempbyte, 0, tempbyte.Length)
                ' Code page 28591 maps each byte to one character, so binary bytes survive the
                ' conversion unchanged and k bytes give exactly k characters.
                Incoming = System.Text.Encoding.GetEncoding(28591).GetString(tempbyte, 0, k)
                Buffer = Buffer & Incoming
            End If
        Loop While DateAndTime.Timer - Start <= 3

        CaptureBuffer = CaptureBuffer & Buffer

        ' A "?" anywhere in the collected reply is taken as an unrecognised command, and both the
        ' dial and re-dial delays are skipped.
        If InStr(Buffer, "?") > 0 Then

            TextBox1.AppendText("The firmware does not support the dial delay or re-dial delay. An upgrade is required." & vbNewLine)
        Else

            ReDim SendData(Len(SetupAutoCall.TextBoxDialDelay.Text))
            For x = 1 To Len(SetupAutoCall.TextBoxDialDelay.Text)
                SendData(x - 1) = Asc(Mid(SetupAutoCall.TextBoxDialDelay.Text, x, 1))
            Next x
            SendData(x - 1) = 13
            stream.Write(SendData, 0, UBound(SendData) + 1)
            stream.Flush()

            CaptureBuffer = CaptureBuffer & Convert.ToBase64String(SendData)

            TextBox1.AppendText("Writing re-dial delay." & vbNewLine)

            ReDim SendData(2)
            SendData(0) = 68 ' D
            SendData(1) = 78 ' N
            SendData(2) = 13
            CaptureBuffer = CaptureBuffer & "DN" & Chr(13)
            stream.Write(SendData, 0, UBound(SendData) + 1)
            stream.Flush()


            ReDim SendData(Len(SetupAutoCall.TextBoxReDialDelay.Text))
            For x = 1 To Len(SetupAutoCall.TextBoxReDialDelay.Text)
                SendData(x - 1) = Asc(Mid(SetupAutoCall.TextBoxReDialDelay.Text, x, 1))
            Next x
            SendData(x - 1) = 13
            stream.Write(SendData, 0, UBound(SendData) + 1)
            stream.Flush()

            CaptureBuffer = CaptureBuffer & Convert.ToBase64String(SendData)

        End If

        ' Blocks the UI thread for three seconds before the final `GetGo`.
        Thread.Sleep(3000)

        TextBox1.AppendText("All remote reporting settings are programmed." & vbNewLine & vbNewLine)


        GetGo(stream)

        Cursor = Cursors.Default
        ProgressDialog.Close()
        ReadPort = True
        If UseTCP Then
            TCPTimer.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Sends the two bytes "*1" with no CR. Unlike `ProgramAutoCall`, a failed wake-up restores
    ''' `ReadPort` and the timer before returning.
    ''' </summary>
    Public Sub ActivateRemoteAutoCall()

        If ContactMade = False Then
            DoContact()

            If Found = False Or CancelFind = True Then
                Exit Sub
            End If
        End If

        If UseTCP Then
            TCPTimer.Enabled = False
        End If
        ReadPort = False

        ActivateSeismograph(Val(TextBoxSN.Text), stream)

        If Found = False Then
            TextBox1.AppendText("The seismograph did not respond.  Remote Auto Call has not been activated." & vbNewLine & vbNewLine)
            ReadPort = True
            If UseTCP Then TCPTimer.Enabled = True
            Exit Sub
        End If

        ' Bytes 42 and 49 are "*" and "1".
        ReDim SendData(1)
        SendData(0) = 42
        SendData(1) = 49
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()

        CaptureBuffer = CaptureBuffer & "*1"

        ReadPort = True
        If UseTCP Then
            TCPTimer.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Same sequence as `ActivateRemoteAutoCall`, but the command sent is "*4" (bytes 42, 52).
    ''' </summary>
    Public Sub ActivateDirectAutoCall()

        If ContactMade = False Then
            DoContact()

            If Found = False Or CancelFind = True Then
                Exit Sub
            End If
        End If

        If UseTCP Then
            TCPTimer.Enabled = False
        End If
        ReadPort = False

        ActivateSeismograph(Val(TextBoxSN.Text), stream)

        If Found = False Then
            TextBox1.AppendText("The seismograph did not respond.  Direct Auto Call has not been activated." & vbNewLine & vbNewLine)
            ReadPort = True
            If UseTCP Then TCPTimer.Enabled = True
            Exit Sub
        End If

        ReDim SendData(1)
        SendData(0) = 42
        SendData(1) = 52
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()

        CaptureBuffer = CaptureBuffer & "*4"

        ReadPort = True
        If UseTCP Then
            TCPTimer.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Same sequence; the command sent is "*0" (bytes 42, 48).
    ''' </summary>
    Public Sub DeactivateAutoCall()

        If ContactMade = False Then
            DoContact()

            If Found = False Or CancelFind = True Then
                Exit Sub
            End If
        End If

        If UseTCP Then
            TCPTimer.Enabled = False
        End If
        ReadPort = False

        ActivateSeismograph(Val(TextBoxSN.Text), stream)

        If Found = False Then
            TextBox1.AppendText("The seismograph did not respond.  Auto Call has not been deactivated." & vbNewLine & vbNewLine)
            ReadPort = True
            If UseTCP Then TCPTimer.Enabled = True
            Exit Sub
        End If

        ReDim SendData(1)
        SendData(0) = 42
        SendData(1) = 48
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()

        CaptureBuffer = CaptureBuffer & "*0"

        ReadPort = True
        If UseTCP Then
            TCPTimer.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Same sequence; the command sent is "*2" (bytes 42, 50).
    ''' </summary>
    Public Sub IncrementCounter()

        If ContactMade = False Then
            DoContact()

            If Found = False Or CancelFind = True Then
                Exit Sub
            End If
        End If

        If UseTCP Then
            TCPTimer.Enabled = False
        End If
        ReadPort = False

        ActivateSeismograph(Val(TextBoxSN.Text), stream)

        If Found = False Then
            TextBox1.AppendText("The seismograph did not respond.  The oldest event counter has not been incremented." & vbNewLine & vbNewLine)
            ReadPort = True
            If UseTCP Then TCPTimer.Enabled = True
            Exit Sub
        End If

        ReDim SendData(1)
        SendData(0) = 42
        SendData(1) = 50
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()

        CaptureBuffer = CaptureBuffer & "*2"

        ReadPort = True
        If UseTCP Then
            TCPTimer.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Same sequence; the command sent is "*3" (bytes 42, 51).
    ''' </summary>
    Public Sub ResetCounter()

        If ContactMade = False Then
            DoContact()

            If Found = False Or CancelFind = True Then
                Exit Sub
            End If
        End If

        If UseTCP Then
            TCPTimer.Enabled = False
        End If
        ReadPort = False

        ActivateSeismograph(Val(TextBoxSN.Text), stream)

        If Found = False Then
            TextBox1.AppendText("The seismograph did not respond.  The oldest event counter has not been reset." & vbNewLine & vbNewLine)
            ReadPort = True
            If UseTCP Then TCPTimer.Enabled = True
            Exit Sub
        End If

        ReDim SendData(1)
        SendData(0) = 42
        SendData(1) = 51
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()

        CaptureBuffer = CaptureBuffer & "*3"

        ReadPort = True
        If UseTCP Then
            TCPTimer.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' When the `ShowSeisSetupMessage` setting is on, a prompt is shown first; choosing Cancel
    ''' there ends the method before any contact is made.
    ''' </summary>
    Public Sub GetSetupSeismograph()


        If My.Settings.ShowSeisSetupMessage Then
            MessageType = "SeisSetup"
            If Message.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End If


        If ContactMade = False Then
            DoContact()

            If Found = False Or CancelFind = True Then
                Exit Sub
            End If
        End If

        If UseTCP Then
            TCPTimer.Enabled = False
        End If
        ReadPort = False

        ActivateSeismograph(Val(TextBoxSN.Text), stream)

        If Found = False Then
            TextBox1.AppendText("The seismograph did not respond.  Setup cannot continue." & vbNewLine & vbNewLine)
            ReadPort = True
            If UseTCP Then TCPTimer.Enabled = True
            Exit Sub
        End If

        ' `streamform` is set before the modal dialog runs. Because `ShowDialog` blocks, `GetGo`
        ' and the timer restart happen only after `SetupSeismograph` closes.
        streamform = Me

        SetupSeismograph.ShowDialog()

        GetGo(stream)

        ReadPort = True
        If UseTCP Then
            TCPTimer.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' In WinForms a CheckBox toggles `Checked` before raising Click, so answering No flips it back
    ''' to the state it had before the click.
    ''' </summary>
    Private Sub CheckBoxShowRecordData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxShowRecordData.Click

        If MsgBox("You must close this form for this change to take effect.  Close form?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Me.Close()
        Else
            CheckBoxShowRecordData.Checked = Not CheckBoxShowRecordData.Checked
        End If

    End Sub
    ''' <summary>
    ''' Makes up to three connection attempts back to back with no pause. `UseTCP` stays False
    ''' unless one succeeds, and only the third failure's message is shown. An existing `tcpClient`
    ''' is reused rather than replaced.
    ''' </summary>
    Private Sub TCPConnect()


        UseTCP = False
        If tcpClient Is Nothing Then
            tcpClient = New Net.Sockets.TcpClient
        End If
        tcpClient.NoDelay = True

        Dim i As Integer = 0
        Do
            i = i + 1
            Try
                TextBox1.AppendText("Attempt " & i.ToString & " of 3... ")
                My.Application.DoEvents()
                tcpClient.Connect(ModemNumber, ModemPort)
                stream = tcpClient.GetStream()
                UseTCP = True
                ' A successful TCP link marks maintenance mode as needed and clears `Buffer` so
                ' earlier text is not mixed with the new session.
                NeedMaintenanceMode = True

                TextBox1.AppendText("Connected " & vbNewLine)
                Buffer = ""
                Exit Do
            Catch e As Exception
                If i = 3 Then
                    TextBox1.AppendText(e.Message & vbNewLine)
                    Exit Do
                Else
                    Continue Do
                End If
            End Try
        Loop


    End Sub
    ''' <summary>
    ''' Acts as a one-shot timer: it disables itself on its first tick and marks the form as loaded.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        FormLoaded = True
    End Sub
    ''' <summary>
    ''' Polls for TCP data on each tick. `ReadPort` only controls whether the text is shown;
    ''' available bytes are read and consumed either way. Any exception is caught and ignored,
    ''' including the one raised when `tcpClient` has not been created yet.
    ''' </summary>
    Private Sub TCPTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TCPTimer.Tick

        Dim myReadBuffer() As Byte
        Dim myCompleteMessage As String


        Try
            If tcpClient.GetStream().DataAvailable Then
                myReadBuffer = New Byte(1024) {}
                ' Only the bytes read are shown, not the rest of the buffer.
                Dim BytesRead As Integer = stream.Read(myReadBuffer, 0, myReadBuffer.Length)
                myCompleteMessage = System.Text.Encoding.GetEncoding(28591).GetString(myReadBuffer, 0, BytesRead)
                If ReadPort Then
                    TextBox1.AppendText(myCompleteMessage)
                End If
            End If

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Cells are compared as dates. When two dates are equal and the sort column is not
    ''' `ColRecord`, the rows are ordered by their `ColRecord` text, so "10" sorts before "9".
    ''' Setting `Handled` makes the grid use this result instead of its default comparison.
    ''' </summary>
    Private Sub DataGridViewRecords_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles DataGridViewRecords.SortCompare

        e.SortResult = DateTime.Compare(e.CellValue1, e.CellValue2)
        If e.SortResult = 0 AndAlso Not e.Column.Name = "ColRecord" Then
            e.SortResult = String.Compare( _
                Me.DataGridViewRecords.Rows(e.RowIndex1).Cells("ColRecord").Value, Me.DataGridViewRecords.Rows(e.RowIndex2).Cells("ColRecord").Value)

        End If

        e.Handled = True

    End Sub


End Class
