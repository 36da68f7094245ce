' Reads a seismograph's remote reporting settings over the shared stream, loads them into the
' SetupAutoCall dialog and then shows that dialog. After making contact, activating the unit by
' serial number and entering maintenance mode, it runs eight request/reply exchanges in a fixed
' order: three stored numbers, the active number, the modem receive and send strings, the dial
' delay and the re-dial delay. Each exchange writes three bytes and polls the stream into
' publicEvents.Buffer until the reply marker and "OK" both appear or My.Settings.ResponseTimeout
' passes. It then copies the text between them into a dialog field and appends command and reply
' to publicEvents.CaptureBuffer. The first failed exchange ends the routine, and ProgramAutoCall
' runs only when the dialog returns OK.
Imports System.Text

Partial Public Class AdvancedCommunication

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every exchange reuses the same publicEvents.Buffer, SendData and Start fields. That is why
    ''' each one resets Buffer and Start before it starts waiting.
    ''' </summary>
    Public Sub RemoteAutoCall()
        Dim q As Integer
        Dim temp As Integer
        Dim s1 As Integer
        Dim s2 As Integer
        Dim s3 As Integer
        ' Receivedsend, send, DialDelay and ReDialDelay hold the start index of the text to copy,
        ' not the settings themselves. The settings go straight into the dialog's text boxes.
        Dim Receivedsend As Integer
        Dim send As Integer
        Dim DialDelay As Integer
        Dim ReDialDelay As Integer
        Dim number As String
        ' data(1024) has 1025 bytes. Each Read fills at most that many, and i records how many
        ' arrived, so only those bytes are decoded.
        Dim data(1024) As Byte
        Dim i As Integer = 0
        Dim m As Integer
        ' With EpromVersion empty the routine stops here, before any contact or port change, so
        ' this path needs no cleanup.
        If publicEvents.EpromVersion = "" Then
            TextBox1.AppendText("This seismograph may not support Auto Call.  Contact Larkspur Instruments to verify and if necessary to find out how to upgrade." & vbNewLine & vbNewLine)
            Exit Sub
        End If
        ' DoContact runs only when no contact exists yet. A failed or cancelled search ends the
        ' routine before ReadPort or the TCP timer are touched.
        If ContactMade = False Then
            DoContact()
            If Not publicEvents.Found Or publicEvents.CancelFind = True Then Exit Sub
        End If
        ' The TCP timer stays off for the whole exchange and is turned back on at every exit below,
        ' the last after the dialog closes.
        If publicEvents.UseTCP = True Then TCPTimer.Enabled = False
        ' ReadPort is cleared here and set back to True on every exit below.
        publicEvents.ReadPort = False
        ' Val turns the serial number text into a number, and text that does not start with digits
        ' gives 0.
        publicEvents.ActivateSeismograph(Val(TextBoxSN.Text), stream)
        If Not publicEvents.Found Then
            TextBox1.AppendText("The seismograph did not respond." & vbNewLine & vbNewLine)
            publicEvents.ReadPort = True
            If publicEvents.UseTCP = True Then TCPTimer.Enabled = True
            Exit Sub
        End If
        publicEvents.StopProcess = False
        ' The wait cursor is set back to the default on every later exit.
        Me.Cursor = Cursors.WaitCursor
        TextBox1.AppendText("Retrieving remote reporting settings - please wait." & vbNewLine & vbNewLine)
        publicEvents.GetMaintenanceMode(stream)
        ' A second attempt is made when the first leaves Found unset, so only two failures in a
        ' row abort.
        If Not publicEvents.Found Then publicEvents.GetMaintenanceMode(stream)
        If Not publicEvents.Found Then
            MsgBox("Could not enter programming mode")
            TextBox1.AppendText("Could not enter programming mode." & vbNewLine)
            Me.Cursor = Cursors.Default
            publicEvents.ReadPort = True
            If publicEvents.UseTCP = True Then TCPTimer.Enabled = True
            Exit Sub
        End If
        number = ""
        ' ReDim gives SendData three elements (0 to 2), which is why every write sends UBound + 1
        ' = 3 bytes. Inside the loop only element 1 changes, picking which stored number is
        ' requested.
        ReDim publicEvents.SendData(2)
        ' Each pass, q = 1, 2, 3, clears, requests and fills one of the three number boxes. A pass
        ' that fails leaves the boxes of later passes as they were.
        For q = 1 To 3
            publicEvents.SendData(0) = &H54
            If q = 1 Then
                SetupAutoCall.TextBoxNumber1.Text = ""
                TextBox1.AppendText("Retrieving 1st phone number." & vbNewLine)
                publicEvents.SendData(1) = &H31
                ' The command text is logged before it is sent, and the reply is appended after
                ' the wait, so CaptureBuffer builds up as an alternating transcript.
                publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "T1" & vbCr
            ElseIf q = 2 Then
                SetupAutoCall.TextBoxNumber2.Text = ""
                TextBox1.AppendText("Retrieving 2nd phone number." & vbNewLine)
                publicEvents.SendData(1) = &H32
                publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "T2" & vbCr
            Else
                SetupAutoCall.TextBoxNumber3.Text = ""
                TextBox1.AppendText("Retrieving 3rd phone number." & vbNewLine)
                publicEvents.SendData(1) = &H33
                publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "T3" & vbCr
            End If
            publicEvents.SendData(2) = &HD
            stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
            stream.Flush()
            publicEvents.Buffer = ""
            ' Start marks when the wait began, and the loop ends at the first check where more
            ' than ResponseTimeout seconds have passed since then.
            publicEvents.Start = Microsoft.VisualBasic.DateAndTime.Timer
            Do
                ' DoEvents lets pending window messages run between checks. The stream is read
                ' only while dataflag is set, and each read is decoded as Latin-1 (code page
                ' 28591), one character per byte, then appended so a reply split across reads is
                ' reassembled.
                My.Application.DoEvents()
                If publicEvents.dataflag Then
                    i = stream.Read(data, 0, data.Length)
                    number = Encoding.GetEncoding(28591).GetString(data, 0, i)
                    publicEvents.Buffer = publicEvents.Buffer & number
                End If
                If q = 1 Then
                    If InStr(publicEvents.Buffer, "T1") > 0 And InStr(publicEvents.Buffer, "OK") > 0 Then
                        ' The copy starts three characters past the start of "T1", skipping the
                        ' two marker letters and one more character, and stops just before the
                        ' first "OK" anywhere in the buffer. Example: for the buffer "T1", CR,
                        ' "123", CR, "OK", s1 = 1 + 3 = 4 and temp = 8 - 1 = 7, so characters 4 to
                        ' 7 give "123" followed by the CR. If "OK" lies before the start index,
                        ' the For loop runs zero times and the box stays empty.
                        s1 = InStr(publicEvents.Buffer, "T1") + 3
                        temp = InStr(publicEvents.Buffer, "OK") - 1
                        For m = s1 To temp
                            SetupAutoCall.TextBoxNumber1.Text = SetupAutoCall.TextBoxNumber1.Text & Mid(publicEvents.Buffer, m, 1)
                        Next
                        Exit Do
                    End If
                ElseIf q = 2 Then
                    If InStr(publicEvents.Buffer, "T2") > 0 And InStr(publicEvents.Buffer, "OK") > 0 Then
                        ' The second and third numbers use the same +3 and -1 offsets, keyed on
                        ' "T2" and "T3".
                        s2 = InStr(publicEvents.Buffer, "T2") + 3
                        temp = InStr(publicEvents.Buffer, "OK") - 1
                        For m = s2 To temp
                            SetupAutoCall.TextBoxNumber2.Text = SetupAutoCall.TextBoxNumber2.Text & Mid(publicEvents.Buffer, m, 1)
                        Next
                        Exit Do
                    End If
                Else
                    If InStr(publicEvents.Buffer, "T3") > 0 And InStr(publicEvents.Buffer, "OK") > 0 Then
                        s3 = InStr(publicEvents.Buffer, "T3") + 3
                        temp = InStr(publicEvents.Buffer, "OK") - 1
                        For m = s3 To temp
                            SetupAutoCall.TextBoxNumber3.Text = SetupAutoCall.TextBoxNumber3.Text & Mid(publicEvents.Buffer, m, 1)
                        Next
                        Exit Do
                    End If
                End If
            Loop Until (Microsoft.VisualBasic.DateAndTime.Timer - publicEvents.Start > My.Settings.ResponseTimeout)
            ' The reply is logged whether the wait ended on success or on timeout.
            publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & publicEvents.Buffer
            ' A reply with no "OK" means a timeout or a rejected command. In that case the unit is
            ' released from maintenance mode if it was entered, the cursor, ReadPort and the TCP
            ' timer are restored, and no further settings are read.
            If InStr(publicEvents.Buffer, "OK") = 0 Then
                TextBox1.AppendText("There was a problem retrieving the settings." & vbNewLine)
                If publicEvents.NeedMaintenanceMode Then publicEvents.GetGo(stream)
                Me.Cursor = Cursors.Default
                publicEvents.ReadPort = True
                If publicEvents.UseTCP = True Then TCPTimer.Enabled = True
                Exit Sub
            End If
            ' There is one progress step per stored number, and ProgressDialog is closed only
            ' after all reads succeed.
            ProgressDialog.ProgressBar1.PerformStep()
        Next
        TextBox1.AppendText("Retrieving active phone number to use." & vbNewLine)
        ' The active-number request depends on NeedMaintenanceMode. In each branch the three bytes
        ' match the text logged to CaptureBuffer, and 13 is the carriage return.
        If publicEvents.NeedMaintenanceMode Then
            ReDim publicEvents.SendData(2)
            publicEvents.SendData(0) = 80
            publicEvents.SendData(1) = 67
            publicEvents.SendData(2) = 13
            publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "PC" & vbCr
        Else
            ReDim publicEvents.SendData(2)
            publicEvents.SendData(0) = 42
            publicEvents.SendData(1) = 56
            publicEvents.SendData(2) = 13
            publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "*8" & vbCr
        End If
        stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
        stream.Flush()
        publicEvents.Buffer = ""
        ' active collects the reply text for comparison only and is not shown in the dialog.
        Dim active As String = ""
        publicEvents.Start = Microsoft.VisualBasic.DateAndTime.Timer
        Do
            My.Application.DoEvents()
            If publicEvents.dataflag Then
                i = stream.Read(data, 0, data.Length)
                number = Encoding.GetEncoding(28591).GetString(data, 0, i)
                publicEvents.Buffer = publicEvents.Buffer & number
            End If
            ' Whichever branch sent the request, the reply is parsed between "PC" and "OK" with
            ' the same offsets as the stored numbers.
            If InStr(publicEvents.Buffer, "PC") > 0 And InStr(publicEvents.Buffer, "OK") > 0 Then
                s1 = InStr(publicEvents.Buffer, "PC") + 3
                temp = InStr(publicEvents.Buffer, "OK") - 1
                For m = s1 To temp
                    active = active & Mid(publicEvents.Buffer, m, 1)
                Next
                Exit Do
            End If
        Loop Until (Microsoft.VisualBasic.DateAndTime.Timer - publicEvents.Start > My.Settings.ResponseTimeout)
        publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & publicEvents.Buffer
        If InStr(publicEvents.Buffer, "OK") = 0 Then
            TextBox1.AppendText("There was a problem retrieving the settings." & vbNewLine)
            If publicEvents.NeedMaintenanceMode Then publicEvents.GetGo(stream)
            Me.Cursor = Cursors.Default
            publicEvents.ReadPort = True
            If publicEvents.UseTCP = True Then TCPTimer.Enabled = True
            Exit Sub
        End If
        ' The three tests are independent, so every box whose text equals active has its button
        ' set, in order 1 to 3. The comparison runs before "INC" entries are cleared below, so a
        ' box holding "INC" text can still match.
        If active = SetupAutoCall.TextBoxNumber1.Text Then SetupAutoCall.RadioButtonNumber1.Checked = True
        If active = SetupAutoCall.TextBoxNumber2.Text Then SetupAutoCall.RadioButtonNumber2.Checked = True
        If active = SetupAutoCall.TextBoxNumber3.Text Then SetupAutoCall.RadioButtonNumber3.Checked = True
        ' InStr returns 0 when "INC" is absent, which converts to False. Any position above 0
        ' clears that box after the active number has been matched.
        If InStr(SetupAutoCall.TextBoxNumber1.Text, "INC") Then SetupAutoCall.TextBoxNumber1.Text = ""
        If InStr(SetupAutoCall.TextBoxNumber2.Text, "INC") Then SetupAutoCall.TextBoxNumber2.Text = ""
        If InStr(SetupAutoCall.TextBoxNumber3.Text, "INC") Then SetupAutoCall.TextBoxNumber3.Text = ""
        ProgressDialog.ProgressBar1.PerformStep()
        SetupAutoCall.TextBoxReceive.Text = ""
        TextBox1.AppendText("Retrieving modem receive string." & vbNewLine)
        ' The receive string uses the same request, wait and parse pattern, with the reply read
        ' between "RC" and "OK" into TextBoxReceive.
        If publicEvents.NeedMaintenanceMode Then
            ReDim publicEvents.SendData(2)
            publicEvents.SendData(0) = 82
            publicEvents.SendData(1) = 67
            publicEvents.SendData(2) = 13
            publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "RC" & vbCr
        Else
            ReDim publicEvents.SendData(2)
            publicEvents.SendData(0) = 42
            publicEvents.SendData(1) = 73
            publicEvents.SendData(2) = 13
            publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "*I"
        End If
        stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
        stream.Flush()
        publicEvents.Buffer = ""
        publicEvents.Start = Microsoft.VisualBasic.DateAndTime.Timer
        Do
            My.Application.DoEvents()
            If publicEvents.dataflag Then
                i = stream.Read(data, 0, data.Length)
                number = Encoding.GetEncoding(28591).GetString(data, 0, i)
                publicEvents.Buffer = publicEvents.Buffer & number
            End If
            If InStr(publicEvents.Buffer, "RC") > 0 And InStr(publicEvents.Buffer, "OK") > 0 Then
                Receivedsend = InStr(publicEvents.Buffer, "RC") + 3
                temp = InStr(publicEvents.Buffer, "OK") - 1
                For m = Receivedsend To temp
                    SetupAutoCall.TextBoxReceive.Text = SetupAutoCall.TextBoxReceive.Text & Mid(publicEvents.Buffer, m, 1)
                Next
                Exit Do
            End If
        Loop Until (Microsoft.VisualBasic.DateAndTime.Timer - publicEvents.Start > My.Settings.ResponseTimeout)
        publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & publicEvents.Buffer
        If InStr(publicEvents.Buffer, "OK") = 0 Then
            TextBox1.AppendText("There was a problem retrieving the settings." & vbNewLine)
            If publicEvents.NeedMaintenanceMode Then publicEvents.GetGo(stream)
            Me.Cursor = Cursors.Default
            publicEvents.ReadPort = True
            If publicEvents.UseTCP = True Then TCPTimer.Enabled = True
            Exit Sub
        End If
        ProgressDialog.ProgressBar1.PerformStep()
        SetupAutoCall.TextBoxSend.Text = ""
        TextBox1.AppendText("Retrieving modem send string." & vbNewLine)
        ' The send string is read between "SC" and "OK" into TextBoxSend.
        If publicEvents.NeedMaintenanceMode Then
            ReDim publicEvents.SendData(2)
            publicEvents.SendData(0) = 83
            publicEvents.SendData(1) = 67
            publicEvents.SendData(2) = 13
            publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "SC" & vbCr
        Else
            ReDim publicEvents.SendData(2)
            publicEvents.SendData(0) = 42
            publicEvents.SendData(1) = 74
            publicEvents.SendData(2) = 13
            publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "*J"
        End If
        stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
        stream.Flush()
        publicEvents.Buffer = ""
        publicEvents.Start = Microsoft.VisualBasic.DateAndTime.Timer
        Do
            My.Application.DoEvents()
            If publicEvents.dataflag Then
                i = stream.Read(data, 0, data.Length)
                number = Encoding.GetEncoding(28591).GetString(data, 0, i)
                publicEvents.Buffer = publicEvents.Buffer & number
            End If
            If InStr(publicEvents.Buffer, "SC") > 0 And InStr(publicEvents.Buffer, "OK") > 0 Then
                send = InStr(publicEvents.Buffer, "SC") + 3
                temp = InStr(publicEvents.Buffer, "OK") - 1
                For m = send To temp
                    SetupAutoCall.TextBoxSend.Text = SetupAutoCall.TextBoxSend.Text & Mid(publicEvents.Buffer, m, 1)
                Next
                Exit Do
            End If
        Loop Until (Microsoft.VisualBasic.DateAndTime.Timer - publicEvents.Start > My.Settings.ResponseTimeout)
        publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & publicEvents.Buffer
        If InStr(publicEvents.Buffer, "OK") = 0 Then
            TextBox1.AppendText("There was a problem retrieving the settings." & vbNewLine)
            If publicEvents.NeedMaintenanceMode Then publicEvents.GetGo(stream)
            Me.Cursor = Cursors.Default
            publicEvents.ReadPort = True
            If publicEvents.UseTCP = True Then TCPTimer.Enabled = True
            Exit Sub
        End If
        ProgressDialog.ProgressBar1.PerformStep()
        SetupAutoCall.TextBoxDialDelay.Text = ""
        TextBox1.AppendText("Retrieving dial delay." & vbNewLine)
        ' The dial delay is read between "FR" and "OK" and kept as plain text, with no numeric
        ' check here.
        If publicEvents.NeedMaintenanceMode Then
            ReDim publicEvents.SendData(2)
            publicEvents.SendData(0) = 70
            publicEvents.SendData(1) = 82
            publicEvents.SendData(2) = 13
            publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "FR" & vbCr
        Else
            ReDim publicEvents.SendData(2)
            publicEvents.SendData(0) = 42
            publicEvents.SendData(1) = 65
            publicEvents.SendData(2) = 13
            publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "*A"
        End If
        stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
        stream.Flush()
        publicEvents.Buffer = ""
        publicEvents.Start = Microsoft.VisualBasic.DateAndTime.Timer
        Do
            My.Application.DoEvents()
            If publicEvents.dataflag Then
                i = stream.Read(data, 0, data.Length)
                number = Encoding.GetEncoding(28591).GetString(data, 0, i)
                publicEvents.Buffer = publicEvents.Buffer & number
            End If
            If InStr(publicEvents.Buffer, "FR") > 0 And InStr(publicEvents.Buffer, "OK") > 0 Then
                DialDelay = InStr(publicEvents.Buffer, "FR") + 3
                temp = InStr(publicEvents.Buffer, "OK") - 1
                For m = DialDelay To temp
                    SetupAutoCall.TextBoxDialDelay.Text = SetupAutoCall.TextBoxDialDelay.Text & Mid(publicEvents.Buffer, m, 1)
                Next
                Exit Do
            End If
        Loop Until (Microsoft.VisualBasic.DateAndTime.Timer - publicEvents.Start > My.Settings.ResponseTimeout)
        publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & publicEvents.Buffer
        If InStr(publicEvents.Buffer, "OK") = 0 Then
            TextBox1.AppendText("There was a problem retrieving the settings." & vbNewLine)
            If publicEvents.NeedMaintenanceMode Then publicEvents.GetGo(stream)
            Me.Cursor = Cursors.Default
            publicEvents.ReadPort = True
            If publicEvents.UseTCP = True Then TCPTimer.Enabled = True
            Exit Sub
        End If
        SetupAutoCall.TextBoxReDialDelay.Text = ""
        TextBox1.AppendText("Retrieving re-dial delay." & vbNewLine)
        ' The re-dial delay, read between "DR" and "OK", is the last exchange. A failure here
        ' still releases maintenance mode and restores state like the earlier steps.
        If publicEvents.NeedMaintenanceMode Then
            ReDim publicEvents.SendData(2)
            publicEvents.SendData(0) = 68
            publicEvents.SendData(1) = 82
            publicEvents.SendData(2) = 13
            publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "DR" & vbCr
        Else
            ReDim publicEvents.SendData(2)
            publicEvents.SendData(0) = 42
            publicEvents.SendData(1) = 57
            publicEvents.SendData(2) = 13
            publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & "*9" & vbCr
        End If
        stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
        stream.Flush()
        publicEvents.Buffer = ""
        publicEvents.Start = Microsoft.VisualBasic.DateAndTime.Timer
        Do
            My.Application.DoEvents()
            If publicEvents.dataflag Then
                i = stream.Read(data, 0, data.Length)
                number = Encoding.GetEncoding(28591).GetString(data, 0, i)
                publicEvents.Buffer = publicEvents.Buffer & number
            End If
            If InStr(publicEvents.Buffer, "DR") > 0 And InStr(publicEvents.Buffer, "OK") > 0 Then
                ReDialDelay = InStr(publicEvents.Buffer, "DR") + 3
                temp = InStr(publicEvents.Buffer, "OK") - 1
                For m = ReDialDelay To temp
                    SetupAutoCall.TextBoxReDialDelay.Text = SetupAutoCall.TextBoxReDialDelay.Text & Mid(publicEvents.Buffer, m, 1)
                Next
                Exit Do
            End If
        Loop Until (Microsoft.VisualBasic.DateAndTime.Timer - publicEvents.Start > My.Settings.ResponseTimeout)
        publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & publicEvents.Buffer
        If InStr(publicEvents.Buffer, "OK") = 0 Then
            TextBox1.AppendText("There was a problem retrieving the settings." & vbNewLine)
            If publicEvents.NeedMaintenanceMode Then publicEvents.GetGo(stream)
            Me.Cursor = Cursors.Default
            publicEvents.ReadPort = True
            If publicEvents.UseTCP = True Then TCPTimer.Enabled = True
            Exit Sub
        End If
        ' GetGo is sent only when maintenance mode was needed, matching every failure path. This
        ' releases the unit before the dialog opens.
        If publicEvents.NeedMaintenanceMode Then publicEvents.GetGo(stream)
        Me.Cursor = Cursors.Default
        TextBox1.AppendText("All remote reporting settings have been accessed." & vbNewLine & vbNewLine)
        ' The progress dialog is closed before ShowDialog, so only SetupAutoCall is open while the
        ' user edits.
        ProgressDialog.Close()
        ' ShowDialog blocks until the dialog closes. ProgramAutoCall runs only on OK and runs
        ' while ReadPort is still False and the TCP timer still off; both are restored only after
        ' it returns.
        If SetupAutoCall.ShowDialog = Windows.Forms.DialogResult.OK Then ProgramAutoCall()
        publicEvents.ReadPort = True
        If publicEvents.UseTCP = True Then TCPTimer.Enabled = True
    End Sub
End Class
