' Dials a remote system, either through a modem on a serial port or over TCP, after the user
' confirms the DialModem dialog. Settings shared through publicEvents decide the path: ModemPort
' picks the branch, and ModemNumber, ModemBaud and ModemName give the number or host, the speed
' and the label shown. On the serial path the port's stream becomes the form's stream, an optional
' init string is sent, and then an ATDT dial command. On the TCP path any old connection is closed
' and TCPConnect takes over.
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Net.Sockets

Partial Public Class AdvancedCommunication
    Inherits System.Windows.Forms.Form


    Public Sub CallModem()

        Dim c As Integer

        DialModem.Visible = False
        If DialModem.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.TextBox1.Clear()
            Me.TextBox1.Focus()
            ' A port value of 255 or less is treated as a COM port number. Any larger value is
            ' used as the TCP port for the host in ModemNumber.
            If publicEvents.ModemPort <= 255 Then 'then modem/com comm
                Me.SerialPort1.Close()
                Try
                    ' If the port cannot be opened, the message is shown and the method returns.
                    ' ReadPort and ByModem stay as they were.
                    Me.SerialPort1 = My.Computer.Ports.OpenSerialPort("COM" & publicEvents.ModemPort, publicEvents.ModemBaud, Parity.None, 8)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    Exit Sub
                End Try

                Me.SerialPort1.DtrEnable = True
                Me.SerialPort1.RtsEnable = True
                publicEvents.ReadPort = True

                ' The port's base stream replaces the form's stream, so later reads and writes
                ' reach the modem.
                Me.stream = SerialPort1.BaseStream
                Me.TextBox1.AppendText("When the CONNECT message appears, press " & "F3" _
                        & " or click the contact icon to connect." & vbNewLine & vbNewLine)
                Me.TextBox1.AppendText("Dialing " & publicEvents.ModemName & " - " & publicEvents.ModemNumber & vbNewLine & vbNewLine)

                If My.Settings.ModemString.Length > 0 Then
                    ' This gives Len+2 bytes. For "ATZ", that is five bytes: A, T, Z, CR, LF.
                    ReDim publicEvents.SendData(Len(My.Settings.ModemString) + 1)
                    For c = 1 To Len(My.Settings.ModemString)
                        publicEvents.SendData(c - 1) = CByte(Asc(Mid(My.Settings.ModemString, c, 1)))
                    Next c
                    ' When the loop ends, c is Len+1. That puts CR at index Len and LF at the last
                    ' index.
                    publicEvents.SendData(c - 1) = 13
                    publicEvents.SendData(c) = 10
                    stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
                    stream.Flush()
                    publicEvents.CaptureBuffer = publicEvents.CaptureBuffer & Convert.ToBase64String(publicEvents.SendData)
                    ' Gives the modem a second to handle the init string before the dial command.
                    Thread.Sleep(1000)
                End If

                publicEvents.Buffer = "ATDT" & publicEvents.ModemNumber & vbCrLf
                ' The buffer already ends in vbCrLf, so exactly Len bytes are needed.
                ReDim publicEvents.SendData((Len(publicEvents.Buffer)) - 1)
                For c = 1 To Len(publicEvents.Buffer)
                    publicEvents.SendData(c - 1) = CByte(Asc(Mid(publicEvents.Buffer, c, 1)))
                Next c
                stream.Write(publicEvents.SendData, 0, UBound(publicEvents.SendData) + 1)
                stream.Flush()
                ByModem = True
            Else
                ' Errors are ignored here, for example when no TCP connection is open yet.
                Try
                    Me.stream.Close()
                    Me.tcpClient.Close()
                    Me.tcpClient = Nothing
                Catch ex As Exception

                End Try
                publicEvents.UseTCP = True
                Me.TCPTimer.Enabled = False

                Me.TextBox1.AppendText("When the CONNECT message appears, press " & "F3" _
                        & " or click the contact icon to connect." & vbNewLine & vbNewLine)
                Me.TextBox1.AppendText("Establishing TCP Connection for " & publicEvents.ModemName & _
                                       " - " & publicEvents.ModemNumber & _
                                       " port " & CStr(publicEvents.ModemPort) & vbNewLine & vbNewLine)
                TCPConnect()

            End If

        End If

    End Sub


End Class
