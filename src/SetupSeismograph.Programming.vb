' Programs a connected seismograph from the settings on this form. ButtonProgram_Click checks the
' chosen gain against TransducerGain and shows ProgressDialog. It then polls for the instrument
' with GetInstrument until Found is set, and either enters maintenance mode and calls DoProgram,
' or calls DoEncodeProgram. DoProgram writes a fixed sequence of carriage-return-terminated ASCII
' commands to streamform.stream: a settings line tagged V1, a gain and clock line tagged V2, the
' comment records, then E1 and GO. The shared Buffer, SendData and CaptureBuffer carry each
' command from being built to being written.
Partial Public Class SetupSeismograph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turning the timer on makes the on and off hours editable, though DoProgram sends both hour
    ''' values in the V1 line whether the timer is on or off.
    ''' </summary>
    Private Sub RadioButtonTimerOn_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonTimerOn.CheckedChanged
        NumericUpDownHourOn.Enabled = True
        NumericUpDownHourOff.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' TextBoxTime holds the PC clock as 24-hour HH:mm, and DoProgram parses it with CDate for
        ' the hour and minute it sends, so the time programmed is the one from the last tick.
        TextBoxTime.Text = Format(Now, "HH:mm")
    End Sub

    Private Sub ButtonProgram_Click(sender As System.Object, e As System.EventArgs) Handles ButtonProgram.Click
        Dim I As Integer

        ' Each gain button expects a TransducerGain: X1 expects 0, X2 expects 20, X4 expects 40,
        ' and any other choice expects 60; on a mismatch, answering No leaves before anything is
        ' written.
        If RadioButtonX1.Checked = True Then
            If TransducerGain <> 0 Then
                If MsgBox("The selected gain does not match the currently programmed transducer gain.  Continue anyway?", _
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
        ElseIf RadioButtonX2.Checked = True Then
            If TransducerGain <> 20 Then
                If MsgBox("The selected gain does not match the currently programmed transducer gain.  Continue anyway?", _
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
        ElseIf RadioButtonX4.Checked = True Then
            If TransducerGain <> 40 Then
                If MsgBox("The selected gain does not match the currently programmed transducer gain.  Continue anyway?", _
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
        Else
            If TransducerGain <> 60 Then
                If MsgBox("The selected gain does not match the currently programmed transducer gain.  Continue anyway?", _
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
        End If

        ' Cleared so that the polling loop below stops only on a cancel raised during this run.
        StopProcess = False

        ' The dialog is shown modeless and owned by this form; its maximum of 4 matches the four
        ' PerformStep calls in DoProgram, and cancelling is disabled while programming.
        With ProgressDialog
            .TopMost = True
            .Label1.Text = "Programming Seismograph - Please Wait"
            .ProgressBar1.Style = ProgressBarStyle.Continuous
            .ProgressBar1.Minimum = 0
            .ProgressBar1.Maximum = 4
            .ProgressBar1.Value = 0
            .ButtonCancel.Enabled = False
            If .Visible = True Then .Visible = False
            .Show(Me)
        End With
        'Find out which instrument number we are connected to

        I = 0
        Do
            GetInstrument(0, streamform.stream)


            If Found = False Then
                If I > 2 Then
                    Exit Do
                Else
                    I = I + 1
                End If
            Else
                Exit Do
            End If

            ' Lets queued window messages run between attempts, which is the only point where
            ' StopProcess can change before it is checked.
            Application.DoEvents()

            If StopProcess = True Then
                ProgressDialog.Close()
                Exit Sub
            End If


        Loop

        Application.DoEvents()

        If Found = False Then
            MsgBox("The seismograph did not respond.", MsgBoxStyle.OkOnly)
            ProgressDialog.Close()
            Exit Sub
        End If

        ' The maintenance-mode path sends the plain-text commands built in DoProgram; otherwise
        ' DoEncodeProgram does the programming, and either way the dialog is closed afterwards.
        If NeedMaintenanceMode = True Then
            GetMaintenanceMode(streamform.stream)
            DoProgram()
            ProgressDialog.Close()
        Else
            DoEncodeProgram()
            ProgressDialog.Close()
        End If
        Exit Sub


    End Sub

    Sub DoProgram()
        Dim SampleRateText As String
        Dim I As Integer
        Dim Box As Control
        Dim T As TextBox

        AdvancedCommunication.TextBox1.AppendText("Programming seismograph - please wait." & vbNewLine)

        ' The V1 line is space-separated codes: a baud code from 7 for 38400 down to 2 for 1200, a
        ' constant 1, then units and ranges; for example 38400 baud, IPS, low and low air range
        ' gives "7 1 0 0 0 ".
        If RadioButtonBaud38400.Checked = True Then
            Buffer = "7 1 "
        ElseIf RadioButtonBaud19200.Checked = True Then
            Buffer = "6 1 "
        ElseIf RadioButtonBaud9600.Checked = True Then
            Buffer = "5 1 "
        ElseIf RadioButtonBaud4800.Checked = True Then
            Buffer = "4 1 "
        ElseIf RadioButtonBaud2400.Checked = True Then
            Buffer = "3 1 "
        ElseIf RadioButtonBaud1200.Checked = True Then
            Buffer = "2 1 "
        End If


        If RadioButtonIPS.Checked = True Then
            Buffer = Buffer & "0 "
        Else
            Buffer = Buffer & "1 "
        End If


        If RadioButtonRangeLow.Checked = True Then
            Buffer = Buffer & "0 "
        ElseIf RadioButtonRangeMedium.Checked = True Then
            Buffer = Buffer & "1 "
        Else
            Buffer = Buffer & "2 "
        End If

        If RadioButtonAirRangeLow.Checked = True Then
            Buffer = Buffer & "0 "
        Else
            Buffer = Buffer & "1 "
        End If

        ' Trigger levels are written with Decimal.ToString, so they follow the current culture's
        ' number format.
        Buffer = Buffer & NumericUpDownTriggerSeis.Value.ToString & " "
        Buffer = Buffer & NumericUpDownTriggerAir.Value.ToString & " "

        If RadioButtonTimerOn.Checked = True Then
            Buffer = Buffer & "1 "
        Else
            Buffer = Buffer & "0 "
        End If

        Buffer = Buffer & NumericUpDownHourOn.Value.ToString & " "
        Buffer = Buffer & NumericUpDownHourOff.Value.ToString & " "

        ' Rate codes depend on instrument type: on a Mini-Seis 2048 is code 1, so 1024 is 2, while
        ' other types start with 1024 as code 1; a rate not listed adds no field at all.
        If InstrumentType = "Mini-Seis" Then
            SampleRateText = TextBoxSampleRate.Text
            If SampleRateText = "2048" Then
                Buffer &= "1 "
            ElseIf SampleRateText = "1024" Then
                Buffer &= "2 "
            ElseIf SampleRateText = "512" Then
                Buffer &= "3 "
            ElseIf SampleRateText = "256" Then
                Buffer &= "4 "
            ElseIf SampleRateText = "128" Then
                Buffer &= "5 "
            ElseIf SampleRateText = "64" Then
                Buffer &= "6 "
            ElseIf SampleRateText = "32" Then
                Buffer &= "7 "
            End If
        ElseIf InstrumentType = "Mini-Seis II then" Then
            SampleRateText = TextBoxSampleRate.Text
            If SampleRateText = "1024" Then
                Buffer &= "1 "
            ElseIf SampleRateText = "512" Then
                Buffer &= "2 "
            End If
        Else
            SampleRateText = TextBoxSampleRate.Text
            If SampleRateText = "1024" Then
                Buffer &= "1 "
            ElseIf SampleRateText = "512" Then
                Buffer &= "2 "
            ElseIf SampleRateText = "256" Then
                Buffer &= "3 "
            ElseIf SampleRateText = "128" Then
                Buffer &= "4 "
            ElseIf SampleRateText = "64" Then
                Buffer &= "5 "
            ElseIf SampleRateText = "32" Then
                Buffer &= "6 "
            End If
        End If
        ' The record time closes the field list, and the V1 tag with a carriage return ends the
        ' command.
        Buffer &= NumericUpDownRecordTime.Value & " "

        'Version string number, then a carriage return so the entire command gets processed
        Buffer &= "V1" & Chr(13)

        ' Each character of Buffer becomes one element through Asc, so the byte count equals the
        ' string length, and the whole line is written at once.
        ReDim SendData(Len(Buffer) - 1)

        For I = 0 To Len(Buffer) - 1
            SendData(I) = Asc(Mid(Buffer, I + 1, 1))
        Next I

        streamform.stream.Write(SendData, 0, UBound(SendData) + 1)

        Buffer = ""

        ' The three-second pause gives the instrument time to act on the command before the next
        ' one arrives.
        System.Threading.Thread.Sleep(3000)

        ProgressDialog.ProgressBar1.PerformStep()

        'Write vertical and bargraph gain settings
        If RadioButtonX1.Checked = True Then
            ' The V2 line holds a gain code from 0 to 3, a unit flag, a wrap flag, the month, day
            ' and year, then hour and minute; a time of 14:05 ends the line as "14 5 V2" and a
            ' carriage return.
            Buffer = "0 "
        ElseIf RadioButtonX2.Checked = True Then
            Buffer = "1 "
        ElseIf RadioButtonX4.Checked = True Then
            Buffer = "2 "
        ElseIf RadioButtonX8.Checked = True Then
            Buffer = "3 "
        End If

        If RadioButtonMb.Checked = True Then
            Buffer = Buffer & "0 "
        Else
            Buffer = Buffer & "1 "
        End If

        If RadioButtonWrapOn.Checked = True Then
            Buffer = Buffer & "1 "
        Else
            Buffer = Buffer & "0 "
        End If

        ' CDate parses the text with the current culture and throws if it is not a valid date or
        ' time.
        Buffer = Buffer & Month(CDate(TextBoxDate.Text)) & " "
        Buffer = Buffer & Microsoft.VisualBasic.DateAndTime.Day(CDate(TextBoxDate.Text)) & " "
        Buffer = Buffer & Year(CDate(TextBoxDate.Text)) & " "

        Buffer = Buffer & Hour(CDate(TextBoxTime.Text)) & " "
        Buffer = Buffer & Minute(CDate(TextBoxTime.Text)) & " "
        'Version string number, then a carriage return so the entire command gets processed
        Buffer &= "V2" & Chr(13)

        ReDim SendData(Len(Buffer) - 1)
        For I = 0 To Len(Buffer) - 1
            SendData(I) = Asc(Mid(Buffer, I + 1, 1))
        Next I


        streamform.stream.Write(SendData, 0, UBound(SendData) + 1)

        System.Threading.Thread.Sleep(3000)

        ProgressDialog.ProgressBar1.PerformStep()

        'Write six comments
        For Each Box In Me.Controls

            ' Comment boxes are found by name and sent in the order of Me.Controls, not in numeric
            ' order.
            If TypeOf Box Is TextBox And InStr(Box.Name, "TextBoxComment") > 0 Then

                T = Box

                ' Each record begins with a three-byte header of "C", a digit byte from 49 to 54
                ' for 1 to 6, and a carriage return; CaptureBuffer logs the same header, and any
                ' other matching name leaves the digit byte at 0.
                ReDim SendData(2)

                SendData(0) = AscW("C")


                Select Case T.Name

                    Case "TextBoxComment1"
                        SendData(1) = 49
                        CaptureBuffer = CaptureBuffer & "C1" & Chr(13)

                    Case "TextBoxComment2"
                        SendData(1) = 50
                        CaptureBuffer = CaptureBuffer & "C2" & Chr(13)


                    Case "TextBoxComment3"
                        SendData(1) = 51
                        CaptureBuffer = CaptureBuffer & "C3" & Chr(13)

                    Case "TextBoxComment4"
                        SendData(1) = 52
                        CaptureBuffer = CaptureBuffer & "C4" & Chr(13)

                    Case "TextBoxComment5"
                        SendData(1) = 53
                        CaptureBuffer = CaptureBuffer & "C5" & Chr(13)

                    Case "TextBoxComment6"
                        SendData(1) = 54
                        CaptureBuffer = CaptureBuffer & "C6" & Chr(13)

                End Select

                SendData(2) = 13

                streamform.stream.Write(SendData, 0, UBound(SendData) + 1)

                If Len(T.Text) > 0 Then
                    ReDim SendData(Len(T.Text))
                    For I = 0 To Len(T.Text) - 1
                        SendData(I) = Asc(Mid(T.Text, I + 1, 1))
                    Next I
                    SendData(I) = 13
                    CaptureBuffer = CaptureBuffer & T.Text & Chr(13)
                Else
                    ReDim SendData(1)
                    SendData(0) = 0
                    SendData(1) = 13
                    CaptureBuffer = CaptureBuffer & Chr(0) & Chr(13)
                End If

                streamform.stream.Write(SendData, 0, UBound(SendData) + 1)
            End If

        Next

        ProgressDialog.ProgressBar1.PerformStep()

        ' "E1" and then "GO" follow as separate commands, each followed by a three-second pause.
        ReDim SendData(2)
        SendData(0) = AscW("E")
        SendData(1) = 49
        SendData(2) = 13

        streamform.stream.Write(SendData, 0, UBound(SendData) + 1)

        System.Threading.Thread.Sleep(3000)

        ProgressDialog.ProgressBar1.PerformStep()
        ReDim SendData(2)
        SendData(0) = AscW("G")
        SendData(1) = AscW("O")
        SendData(2) = 13

        streamform.stream.Write(SendData, 0, UBound(SendData) + 1)

        System.Threading.Thread.Sleep(3000)

        AdvancedCommunication.TextBox1.AppendText("The programming is finished." & vbNewLine)
        ' Closing the form ends programming; ButtonProgram_Click then closes ProgressDialog.
        Me.Close()

    End Sub

End Class
