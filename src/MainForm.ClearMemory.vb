' Clears the seismograph's memory over a local serial link once the user confirms. The handler
' makes sure a COM port is known, opens it with the saved settings and probes for the instrument,
' offering a full port and baud scan if that probe gets no reply. It then enters maintenance mode,
' sends "XY" with a carriage return and polls until the reply contains "SELECT" or the timeout
' passes. Each stage checks the shared Found and StopProcess flags to decide whether to go on or
' to close the port and dialog.
Option Strict Off
Option Explicit On
Imports System.Net.NetworkInformation
Imports System.Management
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports Seismograph_Data_Analysis.clsMath
Imports Microsoft.Win32
Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

    Private Sub RRBMemoryClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RRBMemoryClear.Click, RRBClearMemory.Click

        Dim bytes() As Byte
        Dim bytecount As Integer

        Select Case MsgBox("Are you sure? Clear Memory will only function with a local connection.", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            Case MsgBoxResult.No
                Exit Sub
        End Select

        ' If no port number is saved, a scan runs first. It must leave Found set and StopProcess
        ' clear, or the handler stops here.
        If Len(My.Settings.DefaultComPort) = 0 Then
            FindComPort()
            If StopProcess = True Or Found = False Then
                Exit Sub
            End If
        End If

        Buffer = ""

        ' Code page 28591 maps every byte value from 0 to 255 to one character, so replies become
        ' strings without loss.
        SerialPort1.Encoding = System.Text.Encoding.GetEncoding(28591)

        With ProgressDialog
            .TopMost = True
            .Label1.Text = "Checking Seismograph - Please Wait"
            .ProgressBar1.Style = ProgressBarStyle.Marquee
            .Show(Me)
        End With

        ' The port is closed first because PortName cannot be changed while a SerialPort is open.
        If stream IsNot Nothing Then
            stream = Nothing
        End If
        If SerialPort1.IsOpen Then
            SerialPort1.Close()
        End If

        'Set the port's settings
        SerialPort1.PortName = "COM" & My.Settings.DefaultComPort
        SerialPort1.BaudRate = My.Settings.DefaultBaudRate
        SerialPort1.DtrEnable = My.Settings.EnableDTR
        SerialPort1.Open()
        stream = SerialPort1.BaseStream
        Me.Refresh()

        UseTCP = False
        ReadPort = False
        ' Found is cleared so only the probes below can set it.
        Found = False
        PortForm = Me

        ' The saved timeout is cut to 2 during the probes so a silent port fails quickly. It is
        ' restored before the reply loop, which waits for the full saved value.
        Dim RespTime As Integer = My.Settings.ResponseTimeout
        My.Settings.ResponseTimeout = 2

        GetInstrument(0, stream)

        ' A second probe runs before the user is offered a scan.
        If Found = False Then
            GetInstrument(0, stream)
        End If
        My.Settings.ResponseTimeout = RespTime
        Application.DoEvents()

        If StopProcess = True Then
            SerialPort1.Close()
            ProgressDialog.Close()
            Exit Sub
        End If

        If Found = False Then
            If MsgBox("The seismograph did not respond using the default com port and baud rate values. Do you want the program to try all available com ports and baud rates?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                FindComPort()
                Application.DoEvents()

                If StopProcess = True Then
                    SerialPort1.Close()
                    ProgressDialog.Close()
                    Exit Sub
                End If

                If Found = False Then
                    SerialPort1.Close()
                    ProgressDialog.Close()
                    MsgBox("The seismograph did not respond using any com port and baud rate.", MsgBoxStyle.Information)
                    Exit Sub
                End If

            Else
                SerialPort1.Close()
                ProgressDialog.Close()
                Exit Sub

            End If
        End If

        ' Indices 0 to 1024 give a 1025-byte read buffer.
        ReDim bytes(1024)

        bytecount = 0
        Me.Cursor = Cursors.WaitCursor
        NeedMaintenanceMode = True

        If NeedMaintenanceMode = True Then

            ' Failure here is reported through Found, so the clear is cancelled and the port,
            ' dialog and cursor are reset.
            GetMaintenanceMode(stream)

            If Found = False Then
                MsgBox("Could not activate programming mode - memory clear canceled.", MsgBoxStyle.Exclamation)
                SerialPort1.Close()
                ProgressDialog.Close()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ReDim SendData(2)
            SendData(0) = Convert.ToByte(Asc("X"))
            SendData(1) = Convert.ToByte(Asc("Y"))
            SendData(2) = Convert.ToByte(13)
            ' Each command sent is also appended to CaptureBuffer, so the log holds both sides of
            ' the exchange.
            CaptureBuffer = CaptureBuffer & "XY" & vbCr

        Else

            ReDim SendData(1)
            SendData(0) = Convert.ToByte(Asc("*"))
            SendData(1) = Convert.ToByte(Asc("V"))

            CaptureBuffer = CaptureBuffer & Buffer

        End If

        ' UBound plus one is the array length, which is 3 bytes here.
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.Flush()

        Buffer = ""
        Start = VB.DateAndTime.Timer

        ' On each pass the UI gets to process events, any waiting bytes are added to Buffer and
        ' the log, and the reply is checked for the prompt. For example, with a timeout of 5 the
        ' loop ends once Timer has moved more than 5 seconds past Start.
        Do

            Application.DoEvents()

            If dataflag() = True Then
                bytecount = stream.Read(bytes, 0, bytes.Length)
                Buffer = Buffer & System.Text.Encoding.GetEncoding(28591).GetString(bytes, 0, bytecount)
                CaptureBuffer = CaptureBuffer & System.Text.Encoding.GetEncoding(28591).GetString(bytes, 0, bytecount)
            End If

            If InStr(Buffer, "SELECT") > 0 Then
                Threading.Thread.Sleep(500)
                ReDim SendData(0)
                SendData(0) = Convert.ToByte(9) 'Tab
                stream.Write(SendData, 0, UBound(SendData) + 1)
                stream.Flush()
                CaptureBuffer = CaptureBuffer & vbTab
                Exit Do
            End If


        Loop While VB.DateAndTime.Timer - Start <= My.Settings.ResponseTimeout

        ' Success is judged only by whether the prompt arrived, since Buffer still holds the reply
        ' after the loop.
        If InStr(Buffer, "SELECT") > 0 Then
            MsgBox("The command to clear the memory was sent.", MsgBoxStyle.Information)
        Else
            MsgBox("The memory clear command failed.", MsgBoxStyle.Exclamation)
        End If

        msg = ""
        stream.Close()
        SerialPort1.Close()
        ProgressDialog.Close()
        Me.Cursor = Cursors.Default
        Exit Sub

    End Sub

End Class
