' Sends set-up data to a seismograph over the shared stream, which may be a TCP connection or a
' serial port. It can program the six comment lines, program the modem receive string, or dump
' memory to a file. Each routine follows the same order: make contact, take the stream away from
' other readers, activate the unit, enter maintenance mode where needed, write the commands, call
' GetGo, then give the stream back. Outcomes pass through the shared Found flag. CaptureBuffer
' keeps a text copy of the traffic.
Option Strict Off
Option Explicit On
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports System.Math
Imports System.IO
Imports System.Text
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Net.Sockets


Partial Public Class AdvancedCommunication
    Inherits System.Windows.Forms.Form

    Public Sub UploadComments()
        Dim IndataBuffer() As Byte
        Dim ByteGotten As Integer
        Dim counter As Integer, CommentIndex As Integer

        ' Contact is made on demand, and nothing is sent if DoContact leaves Found false or
        ' CancelFind set.
        If Not ContactMade Then
            DoContact()
            If Found = False Or CancelFind = True Then
                Exit Sub 'we did not contact the seismo - or canceled
            End If
        End If
        ' Disabling the TCP timer and clearing ReadPort keeps other readers off the stream while
        ' this routine uses it; each exit path after this point restores both.
        If UseTCP Then TCPTimer.Enabled = False
        ReadPort = False
        ' The serial number typed in TextBoxSN selects the unit to wake, and Found reports whether
        ' it answered.
        ActivateSeismograph(Val(TextBoxSN.Text), stream)
        If Found = False Then
            Me.TextBox1.AppendText("Programming comments failed.  The seismograph did not respond." & vbCrLf & vbCrLf)
            Me.Cursor = Cursors.Default
            ReadPort = True
            If UseTCP Then TCPTimer.Enabled = True
            Exit Sub 'we did not program seismo
        End If
        Me.TextBox1.AppendText("Programming comments - please wait" & vbCrLf & vbCrLf)
        My.Application.DoEvents()
        ' The six lines are the comments entered in the seismograph set-up (kept as its defaults).
        SeisComments = New String() {My.Settings.SetupComment1, My.Settings.SetupComment2, My.Settings.SetupComment3, My.Settings.SetupComment4, My.Settings.SetupComment5, My.Settings.SetupComment6}

        If NeedMaintenanceMode Then
            GetMaintenanceMode(stream)
            If Found = False Then
                TextBox1.AppendText("Could not activate programming mode - comments upload canceled." & vbCrLf & vbCrLf)
                Cursor = Cursors.Default
                ReadPort = True
                If UseTCP Then TCPTimer.Enabled = True
                Exit Sub
            End If
        End If

        ' Each comment line is sent as two writes. The first is "C", the one-digit line number and
        ' a CR; for index 2 that is the bytes 67, 51, 13 ("C3"). The second is a 41-byte record.
        For CommentIndex = 0 To 5
            ReDim SendData(2)
            SendData(0) = 67 'C
            SendData(1) = Asc((CommentIndex + 1).ToString)
            SendData(2) = 13
            stream.Write(SendData, 0, UBound(SendData) + 1) 'issue the C command
            stream.Flush()
            CaptureBuffer = CaptureBuffer & "C" & (CommentIndex + 1).ToString & vbCr
            ' The record holds 40 text bytes and a CR at index 40. The text is prefilled with
            ' spaces, so a 12-character comment leaves positions 12 to 39 blank and overwrites any
            ' longer earlier text.
            ReDim SendData(40)
            'Now load the dseg with spaces so we clear any current settings
            For counter = 0 To 39
                SendData(counter) = Asc(" ")
            Next counter
            'Now load the dseg with this seg code
            For counter = 0 To SeisComments(CommentIndex).Length - 1
                SendData(counter) = Asc(Mid(SeisComments(CommentIndex), counter + 1, 1))
            Next counter
            SendData(40) = 13
            stream.Write(SendData, 0, UBound(SendData) + 1)
            stream.Flush()
            CaptureBuffer = CaptureBuffer & SeisComments(CommentIndex) & vbCr
        Next CommentIndex
        ' A maintenance-mode session is closed with "E1" and a CR. Otherwise "*o" is sent with no
        ' CR.
        If NeedMaintenanceMode Then
            ReDim SendData(2)
            SendData(0) = Asc("E")
            SendData(1) = Asc("1")
            SendData(2) = 13
            stream.Write(SendData, 0, UBound(SendData) + 1)
            stream.Flush()
            CaptureBuffer = CaptureBuffer & "E1" & vbCr
        Else
            ReDim SendData(1)
            SendData(0) = Asc("*")
            SendData(1) = Asc("o")
            stream.Write(SendData, 0, UBound(SendData) + 1)
            stream.Flush()
            CaptureBuffer = CaptureBuffer & "*o"
        End If
        stream.Flush()
        ' This loop drains the reply. Each successful read restarts Start, so the loop ends only
        ' after more than one second passes with no data. Read exceptions are ignored, which lets
        ' the timeout run out.
        ReDim IndataBuffer(1024)
        ByteGotten = 0
        Start = DateAndTime.Timer
        Do
            My.Application.DoEvents()
            Try
                If UseTCP Then
                    If PortForm.tcpClient.GetStream.DataAvailable Then
                        ByteGotten = stream.Read(IndataBuffer, 0, IndataBuffer.Length)
                        CaptureBuffer = CaptureBuffer & Encoding.GetEncoding(28591).GetString(IndataBuffer, 0, ByteGotten)
                        Start = DateAndTime.Timer
                    End If
                Else
                    If PortForm.serialport1.bytestoread > 0 Then
                        ByteGotten = stream.Read(IndataBuffer, 0, IndataBuffer.Length)
                        CaptureBuffer = CaptureBuffer & Encoding.GetEncoding(28591).GetString(IndataBuffer, 0, ByteGotten)
                        Start = DateAndTime.Timer
                    End If
                End If
            Catch ex As Exception

            End Try

        Loop Until (DateAndTime.Timer - Start) > 1
        TextBox1.AppendText("The comments are programmed.  Please make sure that the seismograph's COMMENT field value is set to ON." & vbCrLf & vbCrLf)
        ' GetGo runs while ReadPort is still false, before the stream is handed back.
        GetGo(stream)
        Me.Cursor = Cursors.Default
        ReadPort = True
        TextBox1.Focus()
        If UseTCP Then TCPTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Programs the modem receive string kept by UploadReceiveString (publicEvents.ReceiveString)
    ''' with the RN command, as ProgramAutoCall sends it.
    ''' </summary>
    Public Sub UploadModemString()
        If Not ContactMade Then
            DoContact()
            If Found = False Or CancelFind = True Then Exit Sub
        End If
        If UseTCP Then TCPTimer.Enabled = False
        ReadPort = False
        ActivateSeismograph(Val(TextBoxSN.Text), stream)
        ' Maintenance mode is requested only if activation succeeded, so Found afterwards reflects
        ' both steps.
        If Found Then GetMaintenanceMode(stream)
        If Found = False Then
            TextBox1.AppendText("The seismograph did not respond.  The modem receive string was not programmed." & vbCrLf & vbCrLf)
        Else
            ' The RN command, a CR, the string and a final CR go out in a single write.
            SendData = Encoding.GetEncoding(28591).GetBytes("RN" & vbCr & ReceiveString & vbCr)
            stream.Write(SendData, 0, UBound(SendData) + 1)
            stream.Flush()
            CaptureBuffer = CaptureBuffer & "RN" & vbCr & ReceiveString & vbCr
            GetGo(stream)
            TextBox1.AppendText("The modem receive string is programmed." & vbCrLf & vbCrLf)
        End If
        ReadPort = True
        If UseTCP Then TCPTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads the unit's memory in blocks after an XD command and appends every received byte to
    ''' c:\temp\4245.dump. A lone CR is sent each time the next block is wanted.
    ''' </summary>
    Private Sub dumpMemory()
        Dim buf(32768) As Byte, count As Integer = 0
        Dim Chunk() As Byte, i As Integer

        ReadPort = False
        GetMaintenanceMode(stream)
        ' The maintenance-mode request is repeated once if the first try leaves Found false.
        If Found = False Then GetMaintenanceMode(stream)
        ReDim SendData(2)
        SendData(0) = Asc("X")
        SendData(1) = Asc("D")
        SendData(2) = 13
        stream.Write(SendData, 0, UBound(SendData) + 1) 'issue the command
        stream.Flush()
        Buffer = ""
        Threading.Thread.Sleep(500)
        ' From here on SendData holds only a CR, and the outer loop resends this same byte to ask
        ' for more data.
        ReDim SendData(0)
        SendData(0) = 13
        stream.Write(SendData, 0, UBound(SendData) + 1) 'issue the command
        stream.Flush()
        Start = DateAndTime.Timer
        Do
            count = 0
            Do
                If dataflag() Then
                    ' Has there been an event?
                    count = stream.Read(buf, 0, buf.Length)
                    Start = DateAndTime.Timer
                    ReDim Chunk(count - 1)
                    For i = 0 To count - 1
                        Chunk(i) = buf(i)
                    Next
                    ' WriteAllBytes with append set to True adds each chunk to the end of the
                    ' file, so data from earlier runs is kept.
                    My.Computer.FileSystem.WriteAllBytes("c:\temp\4245.dump", Chunk, True)
                End If
            Loop Until (DateAndTime.Timer - Start) > 3 ' 3 seconds
            ' After three quiet seconds, count holds the size of the last read in this pass. If
            ' that is nonzero and the file is still under 1,000,000 bytes, another CR is sent; a
            ' pass that received nothing ends the dump.
            If Not dataflag() Then
                If count > 0 AndAlso My.Computer.FileSystem.GetFileInfo("c:\temp\4245.dump").Length < 1000000 Then
                    stream.Write(SendData, 0, UBound(SendData) + 1) 'issue the command
                    stream.Flush()
                    Start = DateAndTime.Timer
                Else
                    Exit Do
                End If
            End If
        Loop
        ' GetGo is called before ReadPort is set back to true.
        GetGo(stream)
        ReadPort = True
    End Sub

End Class
