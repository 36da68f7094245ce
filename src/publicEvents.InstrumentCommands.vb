''' <summary>
''' Device routines that the callers use and that were missing: GetInstrument, GetGo,
''' GetMaintenanceMode, GetHexMode and GetLastEvent. They follow the Get* routines of
''' publicEvents.CommonGetCommands.vb: write SendData, log it to CaptureBuffer, then poll dataflag() until the
''' reply marker arrives or My.Settings.ResponseTimeout seconds pass without new data.
''' </summary>
Partial Module publicEvents

#Region "GET Instrument Commands"

    ''' <summary>
    ''' Wakes the unit with ActivateSeismograph (01, or 03 hi lo to select one serial number) and
    ''' reads the instrument type and serial number from its answer. The table of answer markers
    ''' to instrument types is not in the sources; the one used here is assumed.
    ''' </summary>
    Public Sub GetInstrument(ByVal SN As Integer, ByVal stream As Object)
        Dim p As Integer
        InstrumentType = ""
        ActivateSeismograph(SN, stream)
        CaptureBuffer &= Buffer
        If Found = False Then Exit Sub
        If InStr(Buffer, "¥Z") > 0 Then
            InstrumentType = "Alpha-Seismite"
            Exit Sub
        End If
        p = InStr(Buffer, "£:")
        If p > 0 Then
            InstrumentType = "Mini-Seis"
        Else
            p = InStr(Buffer, "¤J")
            InstrumentType = "Mini-Seis II"
        End If
        ' The two bytes after the marker are the serial number, high byte first. Callers skip
        ' GetSerialNumber when it is above 0.
        SerialNumber = 256 * AscW(Mid(Buffer, p + 2, 1)) + AscW(Mid(Buffer, p + 3, 1))
    End Sub

    ''' <summary>
    ''' Sends GO to let the unit leave maintenance (download) mode. No reply is checked.
    ''' </summary>
    Public Sub GetGo(ByVal stream)
        ReDim SendData(2)
        SendData(0) = Asc("G")
        SendData(1) = Asc("O")
        SendData(2) = Asc(vbCr)
        Try
            stream.write(SendData, 0, UBound(SendData) + 1)
            stream.flush()
        Catch ex As Exception
            'We can't write
        End Try
        CaptureBuffer &= "GO" & vbCr
    End Sub

    ''' <summary>
    ''' Sends ^ and waits for the maintenance mode answer "256", "336", "256" (the same test as
    ''' AutoReceive.GetMaintenanceMode). Found tells whether it came.
    ''' </summary>
    Public Sub GetMaintenanceMode(ByVal stream)
        Dim buf(1024) As Byte
        Dim Size As Integer = 0
        Found = False
        ReDim SendData(0)
        SendData(0) = Asc("^")
        Try
            stream.write(SendData, 0, UBound(SendData) + 1)
            stream.flush()
        Catch ex As Exception
            Exit Sub
        End Try
        CaptureBuffer &= Convert.ToBase64String(SendData)
        Start = DateAndTime.Timer
        Buffer = ""
        Do   'Wait for all of the chars to show up.
            If dataflag() = True Then
                Size = stream.Read(buf, 0, buf.Length)
                Buffer &= System.Text.Encoding.GetEncoding(28591).GetString(buf, 0, Size)
                Start = DateAndTime.Timer
            End If
            If InStr(Buffer, "256 " & vbCrLf & "336 " & vbCrLf & "256") > 0 Then
                CaptureBuffer &= Buffer
                Found = True
                Exit Do
            End If
            My.Application.DoEvents()
            If CancelFind = True Then Exit Do
        Loop Until DateAndTime.Timer - Start > My.Settings.ResponseTimeout
    End Sub

    ''' <summary>
    ''' Sends HEX so that DUMP answers come in hex (GetSerialNumber, GetCalibrationDate and
    ''' GetTransducerGain read hex). The mirror of GetDecimalMode.
    ''' </summary>
    Public Sub GetHexMode(ByVal stream)
        Dim buf(1024) As Byte
        Dim Size As Integer = 0
        Found = False
        ReDim SendData(3)
        SendData(0) = Asc("H")
        SendData(1) = Asc("E")
        SendData(2) = Asc("X")
        SendData(3) = Asc(vbCr)
        Try
            stream.write(SendData, 0, UBound(SendData) + 1)
            stream.flush()
        Catch ex As Exception
            Exit Sub
        End Try
        CaptureBuffer &= Convert.ToBase64String(SendData)
        Start = DateAndTime.Timer
        Buffer = ""
        Do   'Wait for all of the chars to show up.
            If dataflag() = True Then
                Size = stream.Read(buf, 0, buf.Length)
                Buffer &= System.Text.Encoding.GetEncoding(28591).GetString(buf, 0, Size)
                Start = DateAndTime.Timer
            End If
            If InStr(Buffer, "HEX") > 0 Then
                CaptureBuffer &= Buffer
                Found = True
                Exit Do
            End If
            My.Application.DoEvents()
            If CancelFind = True Then Exit Do
        Loop Until DateAndTime.Timer - Start > My.Settings.ResponseTimeout
    End Sub

    ''' <summary>
    ''' Sends YX; the unit answers like its call-in report (AutoReceive.Incoming):
    ''' "YX ssss lll fff" with the serial number in 4 hex digits, the last event and the last
    ''' reported event in 3 digits each. Sets LastEventNumber and Found.
    ''' </summary>
    Public Sub GetLastEvent(ByVal stream As Object)
        Dim buf(1024) As Byte
        Dim Size As Integer = 0
        Dim p As Integer
        Found = False
        ReDim SendData(2)
        SendData(0) = Asc("Y")
        SendData(1) = Asc("X")
        SendData(2) = Asc(vbCr)
        Try
            stream.write(SendData, 0, UBound(SendData) + 1)
            stream.flush()
        Catch ex As Exception
            Exit Sub
        End Try
        CaptureBuffer &= "YX" & vbCr
        Start = DateAndTime.Timer
        Buffer = ""
        Do   'Wait for all of the chars to show up.
            If dataflag() = True Then
                Size = stream.Read(buf, 0, buf.Length)
                Buffer &= System.Text.Encoding.GetEncoding(28591).GetString(buf, 0, Size)
                Start = DateAndTime.Timer
            End If
            p = InStrRev(Buffer, "YX ")
            If p > 0 And Len(Buffer) >= p + 14 Then
                If IsNumeric(Mid(Buffer, p + 8, 3)) Then
                    LastEventNumber = CInt(Mid(Buffer, p + 8, 3))
                    CaptureBuffer &= Buffer
                    Found = True
                    Exit Do
                End If
            End If
            My.Application.DoEvents()
            If CancelFind = True Then Exit Do
        Loop Until DateAndTime.Timer - Start > My.Settings.ResponseTimeout
    End Sub

#End Region

End Module
