' Programs the seismograph over the open stream, using the settings on this form, as a fixed
' sequence of short ASCII records, each ended by a carriage return. DoEncodeProgram first sends
' the run settings after a *l command and waits three seconds collecting replies. It then sends *m
' followed by the gain, storage, wrap and clock settings, waits again, addresses each comment line
' with *q to *v, and finally sends *o and drains the reply. All output passes through the shared
' publicEvents.SendData array, which each step resizes with ReDim before filling, and every reply
' is appended to publicEvents.CaptureBuffer. The records carry no labels, so inserting, dropping
' or reordering a write shifts every later value.
Imports System.IO.Ports
Partial Public Class SetupSeismograph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs publicEvents.streamform.stream open before it is called. It steps the ProgressDialog
    ''' bar three times, once after each of the first two waits and once after the comment lines,
    ''' and closes this form when done.
    ''' </summary>
    Sub DoEncodeProgram()
        Dim MinuteNumber As Integer
        Dim MonthNumber As Integer
        Dim DayNumber As Integer
        Dim HourNumber As Integer
        Dim i As Integer

        'Turn block mode off
        ReDim publicEvents.SendData(2)
        ' Each mode command is a star, a letter and a carriage return, written as one three-byte
        ' block. The length written is always UBound plus one, so the whole array goes out.
        publicEvents.SendData(0) = Asc("*")
        publicEvents.SendData(1) = Asc("l")
        publicEvents.SendData(2) = Asc(vbCr)
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'Serial Baud
        'set to zeros
        ReDim publicEvents.SendData(1)
        ' ReDim without Preserve zeroes the array. The carriage return set here at index 1 is
        ' reused by the channel, range and air range records below, which only replace index 0.
        publicEvents.SendData(1) = Asc(vbCr)

        ' The six baud buttons map to the digits 7 down to 2. If none is checked, index 0 keeps
        ' the zero left by ReDim and a zero byte is sent.
        If RadioButtonBaud38400.Checked = True Then
            publicEvents.SendData(0) = Asc("7")
        ElseIf RadioButtonBaud19200.Checked = True Then
            publicEvents.SendData(0) = Asc("6")
        ElseIf RadioButtonBaud9600.Checked = True Then
            publicEvents.SendData(0) = Asc("5")
        ElseIf RadioButtonBaud4800.Checked = True Then
            publicEvents.SendData(0) = Asc("4")
        ElseIf RadioButtonBaud2400.Checked = True Then
            publicEvents.SendData(0) = Asc("3")
        ElseIf RadioButtonBaud1200.Checked = True Then
            publicEvents.SendData(0) = Asc("2")
        End If

        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'Channels
        If RadioButtonIPS.Checked = True Then
            publicEvents.SendData(0) = Asc("0")
        Else
            publicEvents.SendData(0) = Asc("1")
        End If

        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'Range
        If RadioButtonRangeLow.Checked = True Then
            publicEvents.SendData(0) = Asc("0")
        ElseIf RadioButtonRangeMedium.Checked = True Then
            publicEvents.SendData(0) = Asc("1")
        Else
            publicEvents.SendData(0) = Asc("2")
        End If
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'Air Range
        If RadioButtonAirRangeLow.Checked = True Then
            publicEvents.SendData(0) = Asc("0")
        Else
            publicEvents.SendData(0) = Asc("1")
        End If
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'seismic trigger level
        ReDim publicEvents.SendData(3)
        publicEvents.SendData(3) = Asc(vbCr)
        ' Trigger levels go out as zero-padded decimal digits. Below 10, Asc of the number takes
        ' the code of its single digit; otherwise Mid picks digits from its string form. For
        ' example 7 sends 0,0,7 and 45 sends 0,4,5, each followed by CR.
        If NumericUpDownTriggerSeis.Value < 10 Then
            publicEvents.SendData(0) = Asc("0")
            publicEvents.SendData(1) = Asc("0")
            publicEvents.SendData(2) = (Asc(NumericUpDownTriggerSeis.Value))
        ElseIf NumericUpDownTriggerSeis.Value < 100 Then
            publicEvents.SendData(0) = Asc("0")
            publicEvents.SendData(1) = Asc(Mid(NumericUpDownTriggerSeis.Value, 1, 1))
            publicEvents.SendData(2) = Asc(Mid(NumericUpDownTriggerSeis.Value, 2, 1))
        Else
            publicEvents.SendData(0) = Asc(Mid(NumericUpDownTriggerSeis.Value, 1, 1))
            publicEvents.SendData(1) = Asc(Mid(NumericUpDownTriggerSeis.Value, 2, 1))
            publicEvents.SendData(2) = Asc(Mid(NumericUpDownTriggerSeis.Value, 3, 1))
        End If
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'air trigger level
        ReDim publicEvents.SendData(2)
        publicEvents.SendData(2) = Asc(vbCr)
        ' The air level is two digits wide in a three-slot array, so 5 is sent as 0,5 and 42 as
        ' 4,2.
        If NumericUpDownTriggerAir.Value < 10 Then
            publicEvents.SendData(0) = Asc("0")
            publicEvents.SendData(1) = (Asc(NumericUpDownTriggerAir.Value))
        Else
            publicEvents.SendData(0) = Asc(Mid(NumericUpDownTriggerAir.Value, 1, 1))
            publicEvents.SendData(1) = Asc(Mid(NumericUpDownTriggerAir.Value, 2, 1))
        End If
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'Timer recording
        ReDim publicEvents.SendData(1)
        publicEvents.SendData(1) = Asc(vbCr)
        ' The timer on/off flag is sent first, then two hour records follow in either branch
        ' below.
        If RadioButtonTimerOn.Checked = True Then
            publicEvents.SendData(0) = Asc("1")
        Else
            publicEvents.SendData(0) = Asc("0")
        End If
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
        ' With the timer off, two 0 records are still sent in the hour positions, so every later
        ' record keeps its place.
        If RadioButtonTimerOff.Checked = True Then
            ReDim publicEvents.SendData(1)
            publicEvents.SendData(1) = 13
            publicEvents.SendData(0) = Asc("0")
            publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
            publicEvents.SendData(0) = Asc("0")
            publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
        Else
            'HourOn
            ReDim publicEvents.SendData(2)
            publicEvents.SendData(2) = Asc(vbCr)
            ' Hours are two zero-padded digits, e.g. 9 sends 0,9 and 17 sends 1,7. Hour-off reuses
            ' the same array, so the CR at index 2 is set only once.
            If NumericUpDownHourOn.Value < 10 Then
                publicEvents.SendData(0) = Asc("0")
                publicEvents.SendData(1) = (Asc(NumericUpDownHourOn.Value))
            Else
                publicEvents.SendData(0) = Asc(Mid(NumericUpDownHourOn.Value, 1, 1))
                publicEvents.SendData(1) = Asc(Mid(NumericUpDownHourOn.Value, 2, 1))
            End If
            publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
            'HourOff
            If NumericUpDownHourOff.Value < 10 Then
                publicEvents.SendData(0) = Asc("0")
                publicEvents.SendData(1) = Asc(NumericUpDownHourOff.Value)
            Else
                publicEvents.SendData(0) = Asc(Mid(NumericUpDownHourOff.Value, 1, 1))
                publicEvents.SendData(1) = Asc(Mid(NumericUpDownHourOff.Value, 2, 1))
            End If
            publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
        End If

        'SampleRate
        ReDim publicEvents.SendData(1)
        publicEvents.SendData(1) = Asc(vbCr)

        If publicEvents.InstrumentType = "Mini-Seis" Then
            publicEvents.SendData(0) = 2048 / CInt(TextBoxSampleRate.Text) & " "

        Else
            publicEvents.SendData(0) = 1024 / CInt(TextBoxSampleRate.Text) & " "
        End If
        ' Only the first character of the quotient is sent. With a rate of 512, Mini-Seis gives
        ' 2048/512 = 4 and other instruments give 1024/512 = 2, and that digit's code goes out. A
        ' quotient with several digits sends only its first.
        If publicEvents.InstrumentType = "Mini-Seis" Then
            publicEvents.SendData(0) = Asc(2048 / CInt(TextBoxSampleRate.Text))
        Else
            publicEvents.SendData(0) = Asc(1024 / CInt(TextBoxSampleRate.Text))
        End If

        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'record time
        publicEvents.SendData(0) = Asc(Trim(Str(NumericUpDownRecordTime.Value)))
        ' The record time is one character: Str adds a leading space for positive numbers, Trim
        ' removes it, and Asc takes the first digit, so 5 sends 5 and 12 sends 1.
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        ' Listens for three seconds before the next command. Timer counts seconds since midnight,
        ' and adding 86400 before Mod keeps the elapsed time right across midnight: a start of
        ' 86399 and a time of 1 give (1 - 86399 + 86400) Mod 86400 = 2.
        publicEvents.Buffer = ""
        publicEvents.Start = DateAndTime.Timer
        Dim data(1024) As Byte
        Dim Count As Int32
        Do
            My.Application.DoEvents()
            ' The condition is tested only after Read returns, so a Read that waits can stretch
            ' the pause past three seconds. Only the Count bytes received are decoded, and code
            ' page 28591 maps each byte to one character. DoEvents keeps the forms responsive
            ' meanwhile.
            Count = publicEvents.streamform.stream.Read(data, 0, data.Length)
            publicEvents.CaptureBuffer &= System.Text.Encoding.GetEncoding(28591).GetString(data, 0, Count)
        Loop While ((DateAndTime.Timer - publicEvents.Start + 86400) Mod 86400 <= 3)

        ProgressDialog.ProgressBar1.PerformStep()

        'Progress Bar Here
        'Put the seismograph in program mode
        ReDim publicEvents.SendData(2)
        ' Program mode must be entered before the gain, storage, wrap and clock records that
        ' follow.
        publicEvents.SendData(0) = Asc("*")
        publicEvents.SendData(1) = Asc("m")
        publicEvents.SendData(2) = Asc(vbCr)
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'Geo Mic
        ReDim publicEvents.SendData(1)
        publicEvents.SendData(1) = Asc(vbCr)

        ' Gain buttons X1, X2, X4 and X8 map to the digits 0 to 3. With none checked, a zero byte
        ' goes out.
        If RadioButtonX1.Checked = True Then
            publicEvents.SendData(0) = Asc("0")
        ElseIf RadioButtonX2.Checked = True Then
            publicEvents.SendData(0) = Asc("1")
        ElseIf RadioButtonX4.Checked = True Then
            publicEvents.SendData(0) = Asc("2")
        ElseIf RadioButtonX8.Checked = True Then
            publicEvents.SendData(0) = Asc("3")
        End If
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'MB or fast
        If RadioButtonMb.Checked = True Then
            publicEvents.SendData(0) = Asc("0")
        Else
            publicEvents.SendData(0) = Asc("1")
        End If
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'Wrap Mode
        If RadioButtonWrapOn.Checked = True Then
            publicEvents.SendData(0) = Asc("1")
        Else
            publicEvents.SendData(0) = Asc("0")
        End If
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'Month
        ReDim publicEvents.SendData(2)
        publicEvents.SendData(2) = Asc(vbCr)
        ' Month, Day and Year parse TextBoxDate as a date and throw if the text is not one. Month
        ' and day are zero-padded like the hours, e.g. 3 sends 0,3.
        MonthNumber = Month(TextBoxDate.Text)
        If MonthNumber < 10 Then
            publicEvents.SendData(0) = Asc("0")
            publicEvents.SendData(1) = (Asc(Month(TextBoxDate.Text)))
        Else
            publicEvents.SendData(0) = Asc(Mid(Month(TextBoxDate.Text), 1, 1))
            publicEvents.SendData(1) = Asc(Mid(Month(TextBoxDate.Text), 2, 1))
        End If
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
        'day
        DayNumber = DateAndTime.Day(TextBoxDate.Text)
        If DayNumber < 10 Then
            publicEvents.SendData(0) = Asc("0")
            publicEvents.SendData(1) = Asc(DateAndTime.Day(TextBoxDate.Text))
        Else
            publicEvents.SendData(0) = Asc(Mid(DateAndTime.Day(TextBoxDate.Text), 1, 1))
            publicEvents.SendData(1) = Asc(Mid(DateAndTime.Day(TextBoxDate.Text), 2, 1))
        End If
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
        'year
        publicEvents.SendData(0) = Asc(Mid(Year(TextBoxDate.Text), 3, 1))
        ' Together with the line above, characters 3 and 4 of the year's string give its last two
        ' digits when the year has four digits.
        publicEvents.SendData(1) = Asc(Mid(Year(TextBoxDate.Text), 4, 1))
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
        'hour
        HourNumber = Hour(TextBoxTime.Text)
        ' Hour and minute come from TextBoxTime parsed as a time and are padded to two digits in
        ' the same way.
        If HourNumber < 10 Then
            publicEvents.SendData(0) = Asc("0")
            publicEvents.SendData(1) = (Asc(Hour(TextBoxTime.Text)))
        Else
            publicEvents.SendData(0) = Asc(Mid(Hour(TextBoxTime.Text), 1, 1))
            publicEvents.SendData(1) = Asc(Mid(Hour(TextBoxTime.Text), 2, 1))
        End If
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'minute
        MinuteNumber = Minute(TextBoxTime.Text)
        If MinuteNumber < 10 Then
            publicEvents.SendData(0) = Asc("0")
            publicEvents.SendData(1) = (Asc(Minute(TextBoxTime.Text)))
        Else
            publicEvents.SendData(0) = Asc(Mid(Minute(TextBoxTime.Text), 1, 1))
            publicEvents.SendData(1) = Asc(Mid(Minute(TextBoxTime.Text), 2, 1))
        End If
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        ' A second three-second listen collects the replies to the program-mode records.
        publicEvents.Buffer = ""
        publicEvents.Start = DateAndTime.Timer
        Do
            My.Application.DoEvents()
            Count = publicEvents.streamform.stream.Read(data, 0, data.Length)
            publicEvents.CaptureBuffer &= System.Text.Encoding.GetEncoding(28591).GetString(data, 0, Count)
        Loop While ((DateAndTime.Timer - publicEvents.Start + 86400) Mod 86400 <= 3)

        ProgressDialog.ProgressBar1.PerformStep()

        'Now send the lines.
        For Each ctl As Control In Me.Controls

            ' Me.Controls holds only controls placed directly on the form, and its order is not
            ' tied to the numbers in their names. Each comment line is addressed by its own
            ' letter, so the sending order does not matter.
            If TypeOf ctl Is TextBox And InStr(ctl.Name, "TextBoxComment") > 0 Then
                Dim tb As TextBox = DirectCast(ctl, TextBox)
                'tell it which comment line you want to change
                ReDim publicEvents.SendData(1)
                publicEvents.SendData(0) = Asc("*")

                ' Comment boxes 1 to 6 select lines q to v, and the command is also echoed into
                ' CaptureBuffer. A matching name outside that set leaves index 1 at zero and is
                ' not echoed.
                Select Case tb.Name
                    Case "TextBoxComment1"
                        publicEvents.SendData(1) = Asc("q")
                        publicEvents.CaptureBuffer &= "*" & "q"
                    Case "TextBoxComment2"
                        publicEvents.SendData(1) = Asc("r")
                        publicEvents.CaptureBuffer &= "*" & "r"
                    Case "TextBoxComment3"
                        publicEvents.SendData(1) = Asc("s")
                        publicEvents.CaptureBuffer &= "*" & "s"
                    Case "TextBoxComment4"
                        publicEvents.SendData(1) = Asc("t")
                        publicEvents.CaptureBuffer &= "*" & "t"
                    Case "TextBoxComment5"
                        publicEvents.SendData(1) = Asc("u")
                        publicEvents.CaptureBuffer &= "*" & "u"
                    Case "TextBoxComment6"
                        publicEvents.SendData(1) = Asc("v")
                        publicEvents.CaptureBuffer &= "*" & "v"
                End Select
                publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

                'if len =0 then just send a vbcr
                If Len(tb.Text) > 0 Then
                    ReDim publicEvents.SendData(Len(tb.Text))
                    For i = 0 To Len(tb.Text) - 1
                        publicEvents.SendData(i) = (Asc(Mid(tb.Text, i + 1, 1)))
                    Next
                    publicEvents.SendData(i) = 13
                    publicEvents.CaptureBuffer &= tb.Text & vbCr
                Else
                    ' An empty box sends a zero byte and then CR, not a bare CR, and logs the same
                    ' pair.
                    ReDim publicEvents.SendData(1)
                    publicEvents.SendData(0) = 0
                    publicEvents.SendData(1) = 13
                    publicEvents.CaptureBuffer &= Chr(0) & vbCr
                End If

                publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
            End If
        Next

        ProgressDialog.ProgressBar1.PerformStep()

        'Put the seismograph back in run mode
        ReDim publicEvents.SendData(2)
        ' Run mode ends the programming session begun with *m.
        publicEvents.SendData(0) = Asc("*")
        publicEvents.SendData(1) = Asc("o")
        publicEvents.SendData(2) = Asc(vbCr)
        publicEvents.streamform.stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)

        'Get rid of anything left over  
        publicEvents.Buffer = ""
        ' A final three-second listen drains the device's replies into CaptureBuffer before the
        ' form closes.
        publicEvents.Start = DateAndTime.Timer
        Do
            My.Application.DoEvents()
            Count = publicEvents.streamform.stream.Read(data, 0, data.Length)
            publicEvents.CaptureBuffer &= System.Text.Encoding.GetEncoding(28591).GetString(data, 0, Count)
        Loop While ((DateAndTime.Timer - publicEvents.Start + 86400) Mod 86400 <= 3)

        ' Reports completion in the AdvancedCommunication text box, then closes this form; this
        ' method does not close the stream.
        AdvancedCommunication.TextBox1.AppendText("The programming is finished." & vbCrLf)
        Me.Close()

    End Sub
End Class
