' Establishes and checks contact with a seismograph over a serial port, a modem or a TCP socket,
' then runs a fixed sequence of queries whose results are reported in TextBox1. DoContact drives
' the whole sequence: it opens or locates the link, probes for the instrument, checks the
' operating and active state, enters command and hex mode, and reads serial number, firmware,
' gain, calibration date and last event. Each query writes to the shared stream, polls for a reply
' while calling DoEvents, and leaves its result in shared form state. The caller checks CancelFind
' and Found after every step. FindComPort scans ports and baud rates, the key handlers forward
' typed input to the device, and ViewCaptureBuffer shows the logged traffic in Notepad.
Partial Public Class AdvancedCommunication
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its text is converted with Val and passed to every GetInstrument probe, so an empty or
    ''' non-numeric entry reaches the probe as 0.
    ''' </summary>
    Friend WithEvents TextBoxSN As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Range and All are enabled only at the end of a full contact, and disabled when the user
    ''' chooses to leave an active bargraph unit active.
    ''' </summary>
    Friend WithEvents ButtonRange As System.Windows.Forms.Button
    ''' <summary>
    ''' Receives the last recorded event number when GetLastEvent reports success.
    ''' </summary>
    Friend WithEvents TextBoxTo As System.Windows.Forms.TextBox
    Friend WithEvents ButtonAll As System.Windows.Forms.Button

    Private a As Integer

    ''' <summary>
    ''' Ends in one of two states. On success ContactMade and ReadPort are True, the buttons are set
    ''' and a final CR is sent. On any failure or cancel it returns early with a message in
    ''' TextBox1.
    ''' </summary>
    Public Sub DoContact()
        ' Every run clears the previous results so that stale values cannot pass the later checks.
        ' A SerialNumber of 0 later triggers GetSerialNumber, and an empty OperatingMode triggers
        ' GetOperatingMode.
        CaptureBuffer = ""      'string variable which stores the bytes read from the serial port
        CancelFind = False
        NeedMaintenanceMode = True      'set to type=string  the program was able to get the seismograph into maintenance mode
        OperatingMode = ""
        SerialNumber = 0
        Found = False        'set to type = boolean if the seismograph was detected or not
        ReadPort = False        'boolean value setting the port reader to true or false, port is constantly read and this activates and de-activates the loop

        Me.Cursor = Cursors.WaitCursor
        ' The timer stays off for the whole handshake and is re-enabled only at the two successful
        ' exits, and only when UseTCP is set.
        TCPTimer.Enabled = False
        Dim FoundCount As Integer

        'only try to make a serial connection if we aren't using TCP and if we are not using the modem
        If UseTCP = False And ByModem = False And My.Settings.DefaultComPort.Length = 0 Then
            ' Reached only for a direct serial link with no saved port. FindComPort stores the
            ' port and baud that answered, so the next run takes the saved-port branch instead.
            TextBox1.AppendText("Searching com ports for seismograph - please wait" & vbCrLf)
            FindComPort()
            My.Application.DoEvents()
            If CancelFind = True Then
                TextBox1.AppendText("The current process was stopped by either by pressing ESC or by a program error." & vbCrLf)
                Exit Sub
            End If
            If Found = False Then
                TextBox1.AppendText("The seismograph could not be located using any of the available com ports and baud rates.  Check to make sure the instrument is activated and is connected to the computer." & vbCrLf)
                Exit Sub
            End If
        ElseIf UseTCP = False Then
            ' Serial link with a saved port, or a modem link. For a modem link the port is not
            ' reopened here but is opened below if it is closed.
            Try
                If ByModem = False And SerialPort1.IsOpen = False Then
                    If InStr(My.Settings.DefaultComPort, "COM") Then
                        ' Strips a "COM" prefix from the setting. For example, "COM3" gives InStr
                        ' 1, Mid from position 4 gives "3", and "3" is stored. The prefix is added
                        ' back when opening. A non-numeric remainder makes CInt throw, which ends
                        ' in the message box below.
                        My.Settings.DefaultComPort = CStr(CInt(Mid(My.Settings.DefaultComPort, InStr(My.Settings.DefaultComPort, "COM") + 3)))
                    End If
                    SerialPort1 = My.Computer.Ports.OpenSerialPort("COM" & My.Settings.DefaultComPort, My.Settings.DefaultBaudRate, IO.Ports.Parity.None, 8)       'open with settings from the serial properties
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            'begin SerialPort addition
            SerialPort1.DtrEnable = My.Settings.EnableDTR
            ' Every later query reads and writes through this stream rather than through
            ' SerialPort1 directly.
            stream = SerialPort1.BaseStream
            If SerialPort1.IsOpen = False Then
                SerialPort1.Open()
            End If      'end SerialPort addition
            If ByModem = False Then
                TextBox1.AppendText("Looking for seismograph on COM " & My.Settings.DefaultComPort & " at " & CStr(My.Settings.DefaultBaudRate) & " baud." & vbCrLf)
            Else
                TextBox1.AppendText("Looking for seismograph at " & CStr(ModemBaud) & " baud." & vbCrLf)
            End If
        ElseIf UseTCP = True Then                   ' socket connection
            ' No probe is tried while the socket is down. TCPConnect is started and the user has
            ' to run DoContact again once connected.
            If tcpClient.Connected = False Then
                TextBox1.AppendText("The socket is not connected.  Wait for a connection and try again." & vbCrLf & vbCrLf)
                TCPConnect()
                Exit Sub
            End If
        End If

        Buffer = ""          'string variable which stores the bytes read from the serial port
        Me.Refresh()
        ' The response timeout is forced to 3 for the identification probes. The saved value is
        ' put back both after the loop and on the cancel exit inside it.
        Dim TempReponseTimeout As Integer = My.Settings.ResponseTimeout
        My.Settings.ResponseTimeout = 3
        FoundCount = 0
        ' Up to four probes: FoundCount runs 1 to 4 and the loop stops once it exceeds 3, or
        ' earlier when a probe sets Found.
        Do
            GetInstrument(Val(TextBoxSN.Text), stream)
            FoundCount += 1
            My.Application.DoEvents()
            If CancelFind = True Then
                TextBox1.AppendText("The current process was stopped by either by pressing ESC or by a program error." & vbCrLf)
                My.Settings.ResponseTimeout = TempReponseTimeout
                Me.Cursor = Cursors.Default
                My.Settings.ResponseTimeout = TempReponseTimeout
                Exit Sub
            End If
        Loop Until Found = True Or FoundCount > 3
        My.Settings.ResponseTimeout = TempReponseTimeout
        If Found = False And ByModem = False And UseTCP = False Then
            ' Offered only on a direct serial link. Answering No leaves ReadPort True so the port
            ' reader keeps running without contact being made.
            If MsgBox("The seismograph did not respond using the default com port and baud rate values. Do you want the program to try all available com ports and baud rates?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                FindComPort()
                My.Application.DoEvents()
                If CancelFind = True Then
                    TextBox1.AppendText("The current process was stopped by either by pressing ESC or by a program error." & vbCrLf)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If Found = False Then
                    TextBox1.AppendText("The seismograph could not be located using any of the available com ports and baud rates.  Check to make sure the instrument is activated and is connected to the computer." & vbCrLf)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                ReadPort = True
                Exit Sub
            End If
        Else
            If Found = False Then
                TextBox1.AppendText("The seismograph did not respond." & vbCrLf)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        ' A probe may already supply the serial number. A nonzero value here makes the later
        ' GetSerialNumber step be skipped.
        If SerialNumber > 0 Then
            TextBox1.AppendText("Found " & InstrumentType & " " & CStr(SerialNumber) & vbCrLf)
        Else
            TextBox1.AppendText("Found " & InstrumentType & vbCrLf)
        End If
        ' From this point, every failure or cancel exit calls GetGo before returning.
        If InstrumentType <> "Alpha-Seismite" Then
            GetGo(stream)
        End If
        ' NeedMaintenanceMode was set True at the start of this method. When it is False, all
        ' queries are skipped and control goes straight to the success tail.
        If NeedMaintenanceMode = True Then
            If OperatingMode = "" Then
                TextBox1.AppendText("Getting Operating Mode...  ")
                GetOperatingMode(stream)
                My.Application.DoEvents()
                If CancelFind = True Then
                    TextBox1.AppendText("The current process was stopped by either by pressing ESC or by a program error." & vbCrLf)
                    Me.Cursor = Cursors.Default
                    GetGo(stream)
                    Exit Sub
                End If
                If Found = False Then
                    TextBox1.AppendText("The program could not determine the operating mode.  Please try to connect again." & vbCrLf)
                    Me.Cursor = Cursors.Default
                    GetGo(stream)
                    Exit Sub
                End If
            End If
            ' Only the exact value "Wave" counts as waveform. Any other mode goes through the
            ' active-status check.
            If OperatingMode = "Wave" Then
                TextBox1.AppendText("Operating Mode is Waveform" & vbCrLf)
            Else
                TextBox1.AppendText("Operating Mode is Bargraph" & vbCrLf)
                TextBox1.AppendText("Checking for Active Status... ")
                Dim readBuf(1024) As Byte
                Dim BytesRead As Integer = 0
                ' Found is reused here to mean that an active or inactive status was read, and
                ' Counter counts send attempts.
                Found = False
                Counter = 0
                Do
                    ' The status prompt is a CR on this path, or the two bytes 0x2A 0x51
                    ' otherwise.
                    If NeedMaintenanceMode = True Then
                        ReDim SendData(0)
                        SendData(0) = &HD
                    Else
                        ReDim SendData(1)
                        SendData(0) = &H2A
                        SendData(1) = &H51
                    End If
                    stream.Write(SendData, 0, UBound(SendData) + 1)
                    stream.Flush()
                    ' Sent bytes are logged in Base64, while replies elsewhere are logged as raw
                    ' text.
                    CaptureBuffer &= Convert.ToBase64String(SendData)
                    ' Start is reset whenever data arrives, so the inner loop ends after 3 seconds
                    ' without new data rather than 3 seconds in total.
                    Start = DateAndTime.Timer
                    Buffer = ""      'string variable which stores the bytes read from the serial port
                    Do
                        If dataflag() = True Then
                            BytesRead = stream.Read(readBuf, 0, readBuf.Length)
                            ' Code page 28591 (ISO-8859-1) turns each byte into exactly one
                            ' character, so no byte is lost or merged in Buffer.
                            Buffer &= System.Text.Encoding.GetEncoding(28591).GetString(readBuf, 0, BytesRead)
                            Start = DateAndTime.Timer
                        End If
                        ' Both status strings are matched exactly as written, including the three
                        ' spaces in the active form.
                        If InStr(Buffer, "SYSTEM   ACTIVE") > 0 Then
                            If MsgBox("The system is activate. You can review data, but not download data unless the unit is inactive.  Do you want to make the unit inactive?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                TextBox1.AppendText("System is Active. Attempting to Make Inactive... ")
                                ' Sends 0x09, 0x2B and CR with half-second pauses and reads no
                                ' reply. Found is set True so the command-mode steps still run,
                                ' and the user is asked to confirm the state.
                                ReDim SendData(0)
                                SendData(0) = &H9
                                stream.Write(SendData, 0, UBound(SendData) + 1)
                                stream.Flush()
                                Threading.Thread.Sleep(500)
                                SendData(0) = &H2B
                                stream.Write(SendData, 0, UBound(SendData) + 1)
                                stream.Flush()
                                Threading.Thread.Sleep(500)
                                SendData(0) = &HD
                                stream.Write(SendData, 0, UBound(SendData) + 1)
                                stream.Flush()
                                Threading.Thread.Sleep(500)
                                Buffer = ""
                                TextBox1.AppendText("Please verify that the system state is Inactive.")
                                Found = True
                                Exit Do
                            Else
                                ' Declining leaves the unit active for review only. Range and All
                                ' are disabled, and the method ends without command mode, hex mode
                                ' or GetGo.
                                ContactMade = True
                                ReadPort = True
                                ReDim SendData(0)
                                SendData(0) = &HD
                                Try
                                    stream.Write(SendData, 0, UBound(SendData) + 1)
                                    stream.Flush()
                                Catch ex As Exception
                                End Try
                                ButtonRange.Enabled = False
                                ButtonAll.Enabled = False
                                Found = True
                                Me.Cursor = Cursors.Default
                                If UseTCP = True Then
                                    TCPTimer.Enabled = True
                                End If
                                Exit Sub
                            End If
                        ElseIf InStr(Buffer, "SYSTEM INACTIVE") > 0 Then
                            ' Inactive needs no action, so the sequence goes on to command mode.
                            Found = True
                            Exit Do
                        End If
                        My.Application.DoEvents()
                        If CancelFind = True Then Exit Sub
                    Loop While DateAndTime.Timer - Start <= 3
                    ' At most four prompts: Counter runs 1 to 4. If no status matched, Found stays
                    ' False, but command mode is still tried and Found is tested again after it.
                    If Found = True Then Exit Do
                    Counter += 1
                    If Counter > 3 Then
                        Exit Do
                    End If
                Loop
            End If
            TextBox1.AppendText("Attempting Command Mode...  ")
            ' A second attempt is made only when the first leaves Found False.
            GetMaintenanceMode(stream)
            If Found = False Then
                'try getMaintenanceMode a second time as it apparently sometimes fails to make to the seis the first time
                GetMaintenanceMode(stream)
            End If
            My.Application.DoEvents()
            If CancelFind = True Then
                TextBox1.AppendText("The current process was stopped by pressing ESC." & vbCrLf)
                Me.Cursor = Cursors.Default
                GetGo(stream)
                Exit Sub
            End If
            If Found = False Then
                Try
                    TextBox1.AppendText("Communication failed.  Please try to connect again." & vbCrLf)
                    GetGo(stream)
                    Me.Cursor = Cursors.Default
                Catch ex As Exception
                End Try
                Exit Sub
            End If

            ' Hex mode must succeed like command mode. Its failure aborts the sequence with GetGo.
            GetHexMode(stream)
            My.Application.DoEvents()
            If CancelFind = True Then
                TextBox1.AppendText("The current process was stopped by either by pressing ESC or by a program error." & vbCrLf)
                Me.Cursor = Cursors.Default
                GetGo(stream)
                Exit Sub
            End If
            If Found = False Then
                TextBox1.AppendText("Communication failed.  Please try to connect again." & vbCrLf)
                GetGo(stream)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Queried only when the probe did not already supply a serial number. A result of 0
            ' aborts the contact.
            If SerialNumber = 0 Then
                TextBox1.AppendText("Getting Serial Number...  ")
                GetSerialNumber(stream)
                My.Application.DoEvents()
                If CancelFind = True Then
                    TextBox1.AppendText("The current process was stopped by either by pressing ESC or by a program error." & vbCrLf)
                    Me.Cursor = Cursors.Default
                    GetGo(stream)
                    Exit Sub
                End If
                If SerialNumber = 0 Then
                    TextBox1.AppendText("The unit serial number could not be determined." & vbCrLf)
                    GetGo(stream)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Else
                    TextBox1.AppendText("Serial number is " & CStr(SerialNumber) & vbCrLf)
                End If
            End If

            TextBox1.AppendText("Getting Firmware Version...  ")
            GetFirmware()
            My.Application.DoEvents()
            If CancelFind = True Then
                TextBox1.AppendText("The current process was stopped by either by pressing ESC or by a program error." & vbCrLf)
                Me.Cursor = Cursors.Default
                GetGo(stream)
                Exit Sub
            End If
            ' A missing firmware version is reported but does not stop the sequence. The same
            ' holds for gain, calibration date and last event.
            If Len(EpromVersion) = 0 Then
                TextBox1.AppendText("The Eprom Version could not be determined." & vbCrLf)
            Else
                TextBox1.AppendText("The Eprom Version is " & EpromVersion & vbCrLf)
            End If
            TextBox1.AppendText("Getting Transducer Gain...  ")
            GetTransducerGain(stream)
            My.Application.DoEvents()
            If CancelFind = True Then
                TextBox1.AppendText("The current process was stopped by either by pressing ESC or by a program error." & vbCrLf)
                Me.Cursor = Cursors.Default
                GetGo(stream)
                Exit Sub
            End If
            ' A negative gain means it could not be read. Raw values 0, 20, 40 and 60 map to X1,
            ' X2, X4 and X8, and any other value is shown as not known.
            If TransducerGain < 0 Then
                TextBox1.AppendText("The transducer gain could not be determined." & vbCrLf)
            Else
                Select Case TransducerGain
                    Case 0
                        TextBox1.AppendText("Transducer gain is X1" & vbCrLf)            'valid titles are "X1", "X2", "X4", "X8"
                    Case 20
                        TextBox1.AppendText("Transducer gain is X2" & vbCrLf)            'valid titles are "X1", "X2", "X4", "X8"
                    Case 40
                        TextBox1.AppendText("Transducer gain is X4" & vbCrLf)            'valid titles are "X1", "X2", "X4", "X8"
                    Case 60
                        TextBox1.AppendText("Transducer gain is X8" & vbCrLf)            'valid titles are "X1", "X2", "X4", "X8"
                    Case Else
                        TextBox1.AppendText("Transducer gain is not known" & vbCrLf)
                End Select
            End If
            TextBox1.AppendText("Getting Last Calibration Date...  ")
            GetCalibrationDate(stream)
            My.Application.DoEvents()
            If CancelFind = True Then
                TextBox1.AppendText("The current process was stopped by either by pressing ESC or by a program error." & vbCrLf)
                Me.Cursor = Cursors.Default
                GetGo(stream)
                Exit Sub
            End If
            ' The calibration value is shown only if it parses as a date.
            If IsDate(CalibrationDateSeis) = False Then
                TextBox1.AppendText("The last calibration date could not be determined." & vbCrLf)
            Else
                TextBox1.AppendText("Last calibration date is " & CalibrationDateSeis & vbCrLf)
            End If
            TextBox1.AppendText("Getting Last Recorded Event...  ")
            GetLastEvent(stream)
            My.Application.DoEvents()
            If CancelFind = True Then
                TextBox1.AppendText("The current process was stopped by either by pressing ESC or by a program error." & vbCrLf)
                Me.Cursor = Cursors.Default
                GetGo(stream)
                Exit Sub
            End If
            ' Found here reflects GetLastEvent alone. On success, the number also fills TextBoxTo
            ' as the upper end of a range.
            If Found = False Then
                TextBox1.AppendText("The last recorded event could not be determined." & vbCrLf)
            Else
                TextBox1.AppendText("The last recorded event number is " & CStr(LastEventNumber) & vbCrLf)
                TextBoxTo.Text = CStr(LastEventNumber)
            End If
            TextBox1.AppendText("Communication is established." & vbCrLf)
            ' GetGo is called once all queries are done, before the common success tail.
            GetGo(stream)
        End If
        ' Common success tail, reached after the full query sequence or directly when
        ' NeedMaintenanceMode is False. A final CR is sent and any write error is ignored.
        ContactMade = True
        ReadPort = True
        ReDim SendData(0)
        SendData(0) = &HD
        Try
            stream.Write(SendData, 0, UBound(SendData) + 1)
            stream.Flush()
        Catch ex As Exception
        End Try

        ' Range and All are enabled only here, so downloads need a completed contact.
        ButtonRange.Enabled = True
        ButtonAll.Enabled = True
        Found = True
        Me.Cursor = Cursors.Default
        If UseTCP = True Then
            TCPTimer.Enabled = True
        End If
        ReadPort = True
    End Sub

    ''' <summary>
    ''' Tries every port name the system reports, at six baud rates each, until a GetInstrument
    ''' probe sets Found. The working port number and baud are saved as the new defaults.
    ''' </summary>
    Private Sub FindComPort()
        Me.Refresh()
        Dim BaudRate As Long
        Dim comPort As String
        Dim Ports() As String
        Ports = IO.Ports.SerialPort.GetPortNames
        Found = False
        For Each comPort In Ports
            ' PortName cannot be changed while the port is open, so the port is closed before each
            ' rename.
            SerialPort1.Close()
            SerialPort1.PortName = comPort
            ' A port that is in use or cannot be opened is skipped, and the scan goes on.
            Try
                SerialPort1.Open()
            Catch ex As Exception
                Continue For
            End Try
            ' The stream of the newly opened port is the one the probes and DoContact go on using.
            stream = SerialPort1.BaseStream
            For Divider As Integer = 0 To 5
                My.Application.DoEvents()
                ' A set CancelDownload before a probe, or a set CancelFind after one, ends the
                ' scan.
                If CancelDownload = True Then Exit Sub
                ' Divider 0 to 5 gives 38400, 19200, 9600, 4800, 2400 and 1200 baud, fastest
                ' first.
                BaudRate = CLng(38400 / 2 ^ Divider)
                SerialPort1.BaudRate = CInt(BaudRate)
                ' Bytes left over from the previous baud rate are dropped so they cannot be read
                ' as a reply to this probe.
                SerialPort1.DiscardInBuffer()
                Buffer = ""          'string variable which stores the bytes read from the serial port
                TextBox1.AppendText("Looking for seismograph on " & SerialPort1.PortName & " at " & CStr(BaudRate) & " baud." & vbCrLf)
                Me.Refresh()
                GetInstrument(Val(TextBoxSN.Text), stream)
                My.Application.DoEvents()
                If CancelFind = True Then Exit Sub
                If Found = True Then
                    ' Saved in the same bare-number form DoContact expects. For example, "COM12"
                    ' gives "12".
                    My.Settings.DefaultComPort = CStr(CInt(Mid(SerialPort1.PortName, InStr(SerialPort1.PortName, "COM") + 3)))
                    My.Settings.DefaultBaudRate = SerialPort1.BaudRate
                    Exit For
                End If
            Next Divider
            ' On success the port is left open at the baud that answered. Otherwise the next port
            ' is tried.
            If Found = True Then Exit Sub
        Next comPort
    End Sub

    ''' <summary>
    ''' Home sends a single byte outside the KeyPress collection in TypedKeys.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Any key press turns the port reader back on.
        ReadPort = True
        If e.KeyCode = Keys.Home Then
            ReDim SendData(0)
            SendData(0) = &H9
            ' Home sends 0x09 at once and does not touch TypedKeys. The capture log gets
            ' CStr(&H9), which is the text "9".
            stream.Write(SendData, 0, UBound(SendData) + 1)
            stream.Flush()
            CaptureBuffer &= CStr(&H9)
        End If
    End Sub

    Private TypedKeys As String
    ''' <summary>
    ''' Typed keys are collected in TypedKeys. Only when one of the listed characters arrives is the whole
    ''' collection sent and cleared. Until then nothing is written.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If CStr(e.KeyChar) = "M" Then
        End If
        ReadPort = True
        ' Keys accumulate until one of CR, space, '+', '-', a digit 0 to 9, 'Y' or '^' arrives.
        ' That key is sent together with everything typed before it.
        TypedKeys &= CStr(e.KeyChar)
        Select Case e.KeyChar
            Case Chr(&HD), Chr(&H20), Chr(&H2B), Chr(&H2D), Chr(&H30), Chr(&H31), Chr(&H32), Chr(&H33), Chr(&H34), Chr(&H35), Chr(&H36), Chr(&H37), Chr(&H38), Chr(&H39), Chr(&H59), Chr(&H5E)
                Dim i As Integer
                ' TypedKeys always holds at least the key just added, so the array has at least one
                ' element.
                ReDim SendData(TypedKeys.Length - 1)
                For i = 0 To TypedKeys.Length - 1
                    ' Each character's code becomes one byte of the command, in typed order.
                    SendData(i) = AscW(Mid(TypedKeys, i + 1, 1))
                Next i
                Try
                    stream.Write(SendData, 0, SendData.GetUpperBound(0) + 1)
                    stream.Flush()
                Catch ex As Exception
                End Try

                ' TypedKeys is cleared even if the write failed, so a failed command is not resent.
                TypedKeys = ""
        End Select
    End Sub

    Public Sub ViewCaptureBuffer()
        ' An empty log gives only a warning, and no file is created.
        If Len(CaptureBuffer) = 0 Then
            MsgBox("The capture buffer is empty.", MsgBoxStyle.Exclamation)
        Else
            ' The file is written in the working directory, replacing any earlier copy.
            My.Computer.FileSystem.WriteAllText("capture.txt", CaptureBuffer, False)
            ' Notepad is given up to 3 seconds to read the file (or to close) before it is deleted.
            Dim ProcessId As Double = Shell("notepad.exe Capture.txt", AppWinStyle.NormalFocus, True, 3000)
            ' A failed delete is ignored and leaves the file in place.
            Try
                My.Computer.FileSystem.DeleteFile("capture.txt")
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sends V# and CR, then collects the reply until it holds the version or a "?" rejection.
    ''' EpromVersion stays empty on rejection or timeout.
    ''' </summary>
    Public Sub GetFirmware()
        Dim readBuf(1024) As Byte
        Dim BytesRead As Integer = 0
        EpromVersion = ""
        ReDim SendData(2)
        SendData(0) = &H56
        SendData(1) = &H23
        SendData(2) = &HD
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()
        CaptureBuffer &= "V#" & vbCr
        ' Start is not reset when data arrives, so the whole reply must come within
        ' ResponseTimeout seconds of the send.
        Start = DateAndTime.Timer
        Buffer = ""          'string variable which stores the bytes read from the serial port
        Do
            My.Application.DoEvents()
            If dataflag() = True Then
                BytesRead = stream.Read(readBuf, 0, readBuf.Length)
                Buffer &= System.Text.Encoding.GetEncoding(28591).GetString(readBuf, 0, BytesRead)
            End If
            ' The text between the last V# and the last OK is taken, less one character on each
            ' side. For example, "V#" CR "1.23" CR "OK" puts V# at 1 and OK at 9, so Mid from 4
            ' with length 9-5=4 gives "1.23".
            If InStr(Buffer, "V#") > 0 And InStrRev(Buffer, "OK") > InStr(Buffer, "V#") Then
                EpromVersion = Mid(Buffer, InStrRev(Buffer, "V#") + 3, InStrRev(Buffer, "OK") - (InStrRev(Buffer, "V#") + 4))
                CaptureBuffer &= Buffer
                Exit Do
            ElseIf InStr(Buffer, "?") > 0 Then
                CaptureBuffer &= Buffer
                Exit Do
            End If
        Loop Until DateAndTime.Timer - Start > My.Settings.ResponseTimeout
    End Sub
End Class
