Imports System.Math
Imports System.Threading
Imports System.IO.File
Imports System.IO
Imports System
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Net.Mail

''' <summary>
''' Counter and Start are shared by all threads. The other fields are ThreadStatic, so each thread
''' starts with its own empty copy.
''' </summary>
Partial Module publicEvents


#Region "Variables"

    Public Counter As Integer
    Public Start As Double
    <ThreadStatic> Public Buffer As String
    <ThreadStatic> Public SerialNumber As Integer
    <ThreadStatic> Public SendData() As Byte
    <ThreadStatic> Public CancelFind As Boolean
    <ThreadStatic> Public CalibrationDateSeis As String
    <ThreadStatic> Public CheckSum As Integer
    <ThreadStatic> Public OperatingMode As String
    <ThreadStatic> Public NeedMaintenanceMode As Boolean
    <ThreadStatic> Public Found As Boolean
    <ThreadStatic> Public CaptureBuffer As String

#End Region

#Region "GET Common Commands"
    ''' <summary>
    ''' stream is late bound, so Write, Flush and Read are resolved at run time. A reply is tried
    ''' three times, and each try ends after 3 s without new data. OperatingMode stays empty if
    ''' nothing matches.
    ''' </summary>
    Public Sub GetOperatingMode(ByVal stream)
        'Try to read Operating mode and return either wave/bar. Try 3 times
        Dim buf(1024) As Byte
        Dim Size As Integer = 0
        Found = False
        Counter = 0
        If NeedMaintenanceMode = True Then
            ReDim SendData(0)
            SendData(0) = Asc(vbCr)
        Else
            'If not in maintenance mode send *Q
            ReDim SendData(1)
            SendData(0) = Asc("*")
            SendData(1) = Asc("Q")
        End If
        OperatingMode = ""

        Do 'Send command, try to read result. 3 tries only
            Try
                stream.write(SendData, 0, UBound(SendData) + 1)
                stream.flush()
            Catch ex As Exception
                'We can't write
                Exit Do
            End Try
            ' The log holds each sent command as Base64 and each reply as raw text.
            CaptureBuffer &= Convert.ToBase64String(SendData)
            Start = DateAndTime.Timer
            Buffer = ""
            Do   'Wait for all of the chars to show up.
                If dataflag() = True Then
                    Size = stream.Read(buf, 0, buf.Length)
                    ' Code page 28591 (Latin-1) turns each byte into one character, so string
                    ' positions match byte positions.
                    Buffer &= Encoding.GetEncoding(28591).GetString(buf, 0, Size)
                    Start = DateAndTime.Timer
                End If
                ' The single letters can match anywhere in the reply, not only as whole words. The
                ' Wave checks run before the Bar check, so a reply that matches both gives Wave.
                If InStr(Buffer, "T") > 0 And InStr(Buffer, "V") > 0 And InStr(Buffer, "R") > 0 And InStr(Buffer, "A") > 0 And InStr(Buffer, "VS") > 0 Then 'Wave mode
                    OperatingMode = "Wave"
                    Found = True
                    CaptureBuffer &= Buffer
                    Exit Sub
                End If
                If InStr(Buffer, "WRAP") > 0 Or InStr(Buffer, "TRIG") > 0 Or InStr(Buffer, "MAX") > 0 Or InStr(Buffer, "/SEC") > 0 Then 'Wave mode
                    OperatingMode = "Wave"
                    Found = True
                    CaptureBuffer &= Buffer
                    Exit Sub
                End If
                If InStr(Buffer, "INTERVAL") > 0 Or InStr(Buffer, "SYSTEM") > 0 Or InStr(Buffer, "BAR") > 0 Then 'Bar mode
                    OperatingMode = "Bar"
                    Found = True
                    CaptureBuffer &= Buffer
                    Exit Sub
                End If
                My.Application.DoEvents()
                If CancelFind = True Then Exit Sub
            Loop Until DateAndTime.Timer - Start > 3
            Counter += 1
            If Counter >= 3 Then Exit Do 'exits this sub
        Loop
    End Sub


    Public Sub GetSerialNumber(ByVal stream)
        Dim buf(1024) As Byte
        Dim Size As Integer = 0
        'Send the <B604 1 DUMP> command
        Counter = 0
        SerialNumber = 0
        ReDim SendData(11)
        SendData(0) = Asc("B")
        SendData(1) = Asc("6")
        SendData(2) = Asc("0")
        SendData(3) = Asc("4")
        SendData(4) = Asc(" ")
        SendData(5) = Asc("1")
        SendData(6) = Asc(" ")
        SendData(7) = Asc("D")
        SendData(8) = Asc("U")
        SendData(9) = Asc("M")
        SendData(10) = Asc("P")
        SendData(11) = Asc(vbCr)
        Try
            stream.write(SendData, 0, UBound(SendData) + 1)
            stream.flush()
        Catch ex As Exception
            'We can't write
        End Try
        CaptureBuffer &= Convert.ToBase64String(SendData)
        Start = DateAndTime.Timer
        Buffer = ""
        Do   'Wait for all of the chars to show up.
            If dataflag() = True Then 'at least one byte
                Try
                    Size = stream.Read(buf, 0, buf.Length)
                    Buffer &= Encoding.GetEncoding(28591).GetString(buf, 0, Size)
                    Start = DateAndTime.Timer
                Catch ex As Exception

                End Try
            End If
            If InStr(Buffer, " B604") Then 'Check for B604 in the returned string.
                Try
                    ' Two hex bytes after B604 make the number, high byte first. For example, "12"
                    ' and "34" give 256*18+52 = 4660. The offsets count from the last " B604", the
                    ' dump line, not from the echoed command. A parse error leaves SerialNumber at
                    ' 0 and keeps waiting.
                    SerialNumber = 256 * CLng("&H" & Trim(Mid(Buffer, InStrRev(Buffer, " B604") + 7, 2))) + CLng("&H" & Trim(Mid(Buffer, InStrRev(Buffer, " B604") + 10, 2)))
                    CaptureBuffer &= Buffer
                    Exit Do
                Catch ex As Exception
                    'We have a problem with the Dump that shouldn't be there. so we simply try again
                End Try


            End If
            My.Application.DoEvents()
            If CancelFind = True Then Exit Do
        Loop Until DateAndTime.Timer - Start > My.Settings.ResponseTimeout
    End Sub

    Public Sub GetCalibrationDate(ByVal stream)
        'Get the calibration date using B608
        Dim buf(1024) As Byte
        Dim Size As Integer = 0
        Dim CalibrationMonth As Integer
        Dim CalibrationDay As Integer
        Dim CalibrationYear As Integer
        'Send the <B608 1 DUMP> to get the calibration date
        ReDim SendData(11)
        SendData(0) = Asc("B")
        SendData(1) = Asc("6")
        SendData(2) = Asc("0")
        SendData(3) = Asc("8")
        SendData(4) = Asc(" ")
        SendData(5) = Asc("1")
        SendData(6) = Asc(" ")
        SendData(7) = Asc("D")
        SendData(8) = Asc("U")
        SendData(9) = Asc("M")
        SendData(10) = Asc("P")
        SendData(11) = Asc(vbCr)
        Counter = 0
        Try
            stream.write(SendData, 0, UBound(SendData) + 1)
            stream.flush()
        Catch ex As Exception
            ' On a write failure, CalibrationDateSeis keeps its earlier value.
            Exit Sub
        End Try
        CaptureBuffer &= Convert.ToBase64String(SendData)
        Start = DateAndTime.Timer
        Buffer = ""
        CalibrationDateSeis = ""
        ' Start is not reset on read, so this timeout counts total time, not silence.
        Do   'Wait for all of the chars to show up.
            If dataflag() = True Then
                Size = stream.Read(buf, 0, buf.Length)
                Buffer &= Encoding.GetEncoding(28591).GetString(buf, 0, Size)
            End If
            ' InStrRev uses the last match. The echoed "B608 1 DUMP" has DUMP after B608, so only
            ' a later B608 passes. The length test makes sure the year digits at +13 and +14 have
            ' arrived.
            If InStrRev(Buffer, "B608") > 0 And InStrRev(Buffer, "DUMP") < InStrRev(Buffer, "B608") And Buffer.Length >= InStrRev(Buffer, " B608") + 15 And InStrRev(Buffer, " B608") > 0 Then
                Try
                    CalibrationMonth = CInt("&H" & Trim(Mid(Buffer, InStrRev(Buffer, " B608") + 7, 2)))
                    If CalibrationMonth > 0 And CalibrationMonth < 13 Then
                        CalibrationDay = CInt("&H" & Trim(Mid(Buffer, InStrRev(Buffer, " B608") + 10, 2)))
                        If CalibrationDay > 0 And CalibrationDay < 32 Then
                            CalibrationYear = CInt("&H" & Trim(Mid(Buffer, InStrRev(Buffer, " B608") + 13, 2)))
                            ' The fields are hex. A year byte of 15 is 21, which becomes 2021.
                            ' Values from 90 to 99 map into the 1900s.
                            If CalibrationYear < 90 Then CalibrationYear += 2000 Else CalibrationYear += 1900
                            If CalibrationYear > 1990 And CalibrationYear < 2050 Then
                                CalibrationDateSeis = Format(DateSerial(CalibrationYear, CalibrationMonth, CalibrationDay), "short date")
                                ' Found is set before the future-date test, and it is never
                                ' cleared in this method. A date after today keeps the loop
                                ' running until timeout.
                                Found = True
                                If DateDiff(DateInterval.Second, CDate(CalibrationDateSeis), CDate(Format(Now, "short date"))) >= 0 Then
                                    CaptureBuffer &= Buffer
                                    Exit Do
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                    'We have a problem with the Dump that shouldn't be there. so we simply try again
                End Try
            End If
            My.Application.DoEvents()
            If CancelFind = True Then Exit Do
        Loop Until DateAndTime.Timer - Start > My.Settings.ResponseTimeout
    End Sub

    Public Sub GetDecimalMode(ByVal stream)
        'Send DECIMAL and capture decimal mode if present
        Dim buf(1024) As Byte
        Dim Size As Integer = 0
        Counter = 0
        Found = False
        ReDim SendData(7)
        SendData(0) = Asc("D")
        SendData(1) = Asc("E")
        SendData(2) = Asc("C")
        SendData(3) = Asc("I")
        SendData(4) = Asc("M")
        SendData(5) = Asc("A")
        SendData(6) = Asc("L")
        SendData(7) = Asc(vbCr)
        ' This write has no Try, so a failure goes to the caller.
        stream.Write(SendData, 0, UBound(SendData) + 1)
        stream.flush()
        CaptureBuffer &= Convert.ToBase64String(SendData)
        'send this command to see if it is in decimal mode or not....
        Start = DateAndTime.Timer
        Buffer = ""
        Do   'Wait for all of the chars to show up.
            If dataflag() = True Then
                Size = stream.Read(buf, 0, buf.Length)
                Buffer &= Encoding.GetEncoding(28591).GetString(buf, 0, Size)
                Start = DateAndTime.Timer
            End If
            ' Any "DEC" substring counts as decimal mode.
            If InStr(Buffer, "DEC") > 0 Then
                'We are in decimal mode
                CaptureBuffer &= Buffer
                Found = True
                Exit Do
            End If
            My.Application.DoEvents()
            If CancelFind = True Then Exit Do
        Loop Until DateAndTime.Timer - Start > My.Settings.ResponseTimeout
    End Sub

    Public Sub GetChecksum(ByVal RecordNumber As String, ByVal stream As Object)
        'Get the check sum of the given record
        Dim buf(1024) As Byte
        Dim Size As Integer = 0
        Found = False
        Try
            ' RecordNumber needs at least three characters. A shorter one makes Asc throw, which
            ' the outer Try catches before anything is sent.
            If NeedMaintenanceMode = True Then 'If in maintenance mode do not send the *X prefix
                ReDim SendData(6)
                SendData(0) = Asc(Mid(RecordNumber, 1, 1))
                SendData(1) = Asc(Mid(RecordNumber, 2, 1))
                SendData(2) = Asc(Mid(RecordNumber, 3, 1))
                SendData(3) = Asc(" ")
                SendData(4) = Asc("Y")
                SendData(5) = Asc("C")
                SendData(6) = Asc(vbCr)
            Else
                ReDim SendData(5)
                SendData(0) = Asc("*")
                SendData(1) = Asc("X")
                SendData(2) = Asc(Mid(RecordNumber, 1, 1))
                SendData(3) = Asc(Mid(RecordNumber, 2, 1))
                SendData(4) = Asc(Mid(RecordNumber, 3, 1))
                SendData(5) = Asc(vbCr)
            End If
            stream.Write(SendData, 0, UBound(SendData) + 1)
            stream.flush()
            CaptureBuffer &= Convert.ToBase64String(SendData)
            Buffer = ""
            Start = DateAndTime.Timer
            CheckSum = 0
            ' This loop has no DoEvents or CancelFind check, so only the total timeout ends it.
            Do   'Wait for all of the chars to show up.
                If dataflag() = True Then
                    Size = stream.Read(buf, 0, buf.Length)
                    Buffer &= Encoding.GetEncoding(28591).GetString(buf, 0, Size)
                End If
                If InStrRev(Buffer, "YC") > 0 Then
                    Try
                        ' The four hex digits after "YC" and one separator are read. For example,
                        ' "YC 1A2F" gives 6703.
                        CheckSum = CLng("&H" & Mid(Buffer, InStrRev(Buffer, "YC") + 3, 4))
                        CaptureBuffer &= Buffer
                        Found = True
                        Exit Do
                    Catch ex As Exception
                    End Try
                End If
            Loop Until DateAndTime.Timer - Start > My.Settings.ResponseTimeout
        Catch ex As Exception
        End Try
    End Sub


#End Region


End Module
