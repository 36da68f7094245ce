' Processes one event record received from a seismograph and then runs every output configured for
' the unit that sent it. The raw text is turned into bytes, the event number after the '#' marker
' and the summary header are read, and the settings row whose SN matches the serial number is
' chosen, with the first row as fallback. The bytes are saved to a .dtb file and decompressed.
' Derived values then go to the grid, the event list, an XML file, SMS, an SMS text file, a report
' image, FTP, SQL Server and email. Steps share publicEvents, the row dr, the reused Path variable
' and the SendSMS, SendEmail and uploadImage fields, so their order matters.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class AutoReceive
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' databuffer is the received text, and it is reused later as scratch space for modem replies.
    ''' DataSN picks the settings row. DownloadEvent becomes the three-digit event suffix in every
    ''' file name, message and database row.
    ''' </summary>
    Private Sub ProcessData(ByVal databuffer As String, ByVal DataSN As Integer, ByVal DownloadEvent As Integer, ByVal Auto_SMSText() As String, ByVal Auto_EmailBody() As String, ByVal Auto_EmailAttachment() As String)

        If publicEvents.RecordDate = Nothing Then publicEvents.RecordDate = Now 'Prevents a crash if a bad event is received
        ' Each character becomes one byte, so the positions found below line up with the
        ' characters of the received text.
        Dim b() As Byte = System.Text.Encoding.GetEncoding(28591).GetBytes(databuffer) 'Converts the string of data to a byte array
        Dim Pointer As Integer = -1
        ' Byte 35 is the ASCII '#'. If the text has no '#', Pointer stays -1 and reading the event
        ' number just below fails, so a valid record must contain a '#' followed by at least three
        ' event-number bytes.
        For i = 0 To b.GetUpperBound(0)
            If b(i) = 35 Then
                Pointer = i + 1 'Finds the location of the # symbol plus 1, just before the event number starts
                Exit For
            End If
        Next

        publicEvents.JustInformation = False
        ' MaxAmp index 0 is acoustic, 1 radial, 2 vertical, 3 transverse and 4 the vector sum.
        ' MaxHz has no vector-sum entry. These per-thread fields start empty on this worker thread,
        ' so they get the module's sizes and pre-trigger here, before the header is read; no value
        ' from the previous event carries over.
        ReDim publicEvents.MaxAmp(4)
        ReDim publicEvents.MaxHz(3)
        ReDim publicEvents.PeakPointer(4)
        ReDim publicEvents.Wave(0, 0)
        ReDim publicEvents.MaxAmpRange(4)
        ReDim publicEvents.MaxHzRange(3)
        ReDim publicEvents.PeakPointerRange(4)
        publicEvents.PreTrigger = 512

        'Summary Information for Instantel Minimate Plus (and Blastmate)
        publicEvents.EventNumber = Chr(b(Pointer)) & Chr(b(Pointer + 1)) & Chr(b(Pointer + 2))
        GetSummary(b, Pointer + 4, True) 'Summary header begins 4 bytes from after the event number.

        Dim FileName, Path, PathFolder, MessageText As String
        Dim Found As Boolean = False
        'First find the correct file name
        Dim Image As String = ""
        ' dr is not declared in this method. After Exit For it still holds the matching row, and
        ' every later step reads its settings from dr.
        For Each dr In dsAutoReceive.Records
            If CInt(dr("SN")) = DataSN Then
                Found = True
                ' A DBNull FileName gives an empty string from ToString, so DBNull and empty both
                ' fall back to the serial number followed by eight date digits and four time
                ' digits. For example, serial 1234 gives "1234" plus yyyyMMdd plus HHmm.
                If dr("FileName").ToString.Length = 0 Or dr("FileName") Is Nothing Then
                    FileName = CStr(DataSN) & Format(publicEvents.RecordDate, "yyyyMMdd") & Format(publicEvents.RecordDate, "HHmm") 'If a file name is not given, then use the S/N and date/time as the file name
                Else : FileName = CStr(dr("FileName"))
                End If
                If dr("ImageName").ToString.Length = 0 Or dr("ImageName") Is Nothing Then
                    Image = CStr(DataSN) & Format(publicEvents.RecordDate, "yyyyMMdd") & Format(publicEvents.RecordDate, "HHmm") 'If a file name is not given, then use the S/N and date/time as the file name
                Else : Image = CStr(dr("ImageName"))
                End If
                Exit For
            End If
        Next
        ' If no row has this serial number, the first row's settings are used. The table must
        ' therefore hold at least one row, or Rows(0) fails.
        If Found = False Then
            dr = dsAutoReceive.Records.Rows(0)
            If dr("FileName").ToString.Length = 0 Or dr("FileName") Is Nothing Then
                FileName = CStr(DataSN) & Format(publicEvents.RecordDate, "yyyyMMdd") & Format(publicEvents.RecordDate, "HHmm") 'If a file name is not given, then use the S/N and date/time as the file name
            Else : FileName = CStr(dr("FileName"))
            End If
            If dr("ImageName").ToString.Length = 0 Or dr("ImageName") Is Nothing Then
                Image = CStr(DataSN) & Format(publicEvents.RecordDate, "yyyyMMdd") & Format(publicEvents.RecordDate, "HHmm") 'If a file name is not given, then use the S/N and date/time as the file name
            Else : Image = CStr(dr("ImageName"))
            End If
        End If

        ' PathFolder is the bare file name in lower case, with no folder. The email body shows it
        ' in upper case.
        PathFolder = LCase(FileName & Format(DownloadEvent, "000") & ".dtb")
        ' The folder value is joined directly to the name, so DataFolder must already end with a
        ' separator. For example, FileName "Site" and DownloadEvent 7 give DataFolder +
        ' "Site007.dtb".
        Path = dr("DataFolder") + FileName + Format(DownloadEvent, "000") + ".dtb"

        SetText("File Name: " & Path & vbCrLf)
        ' If a file with this name exists, it is overwritten. The calibration date, and optionally
        ' the heading, are then appended as tagged text lines after the raw bytes. A failure is
        ' only logged, and processing goes on to decompression.
        Try
            My.Computer.FileSystem.WriteAllBytes(Path, b, False)
            My.Computer.FileSystem.WriteAllText(Path, vbCrLf & "#CalDate" & publicEvents.CalibrationDateSeis & vbCr, True) 'Put the calibration date at the end of the file
            If dr("SaveHeading") = True Then My.Computer.FileSystem.WriteAllText(Path, "#V10Comments" & dr("Heading").ToString & vbCr, True)
        Catch ex As Exception
            SetText("The file could not be created - " & ex.Message & vbCrLf)
        End Try

        ' Decompression reads the file just written at Path, so the write above must come first.
        Decompression(Path, True)

        ' Acoustic stays "0" when there is no acoustic reading or AirUnits is outside 0 to 3.
        ' Later code calls CSng on it, so it must always be a parsable number.
        Dim Acoustic As String = "0"

        If publicEvents.MaxAmp(0) = 0 Then
            Acoustic = "0"
        Else
            Select Case My.Settings.AirUnits
                Case 0 ' dB
                    ' MaxAmp(0) is in millibars, since case 1 prints it unchanged. 2.0E-07 mbar
                    ' equals 20 µPa. For example, 0.2 mbar gives 0.2 / 2E-07 = 1,000,000, log10
                    ' gives 6, and the result is 120 dB.
                    Acoustic = Format(20 * Math.Log10(publicEvents.MaxAmp(0) / 2.0E-07), "0") 'In decibels
                Case 1 'Millibars
                    Acoustic = Format(publicEvents.MaxAmp(0), "0.00")
                Case 2 'PSI (Lbs/Sq In)
                    ' A millibar is 0.0145 psi and 100 Pa, so these two cases only rescale the
                    ' millibar peak.
                    Acoustic = Format(0.0145 * publicEvents.MaxAmp(0), "0.0000")
                Case 3 'Pascals
                    Acoustic = Format(100 * publicEvents.MaxAmp(0), "0")
            End Select
        End If
        ' highest is the largest of the radial, vertical and transverse peaks. The acoustic
        ' channel and the vector sum are left out. It is compared against the seismic SMS and
        ' email triggers.
        Dim highest As Single
        If publicEvents.MaxAmp(1) > publicEvents.MaxAmp(2) Then
            highest = publicEvents.MaxAmp(1)
        Else : highest = publicEvents.MaxAmp(2)
        End If
        If publicEvents.MaxAmp(3) > highest Then
            highest = publicEvents.MaxAmp(3)
        End If
        Dim Warnings As String = ""
        ' An event exactly 50 samples long is flagged as a self-test record.
        If publicEvents.Samples = 50 Then Warnings &= "[Self Test] "
        'Check if a calibration is due or overdue.
        If DateDiff(DateInterval.Day, CDate(publicEvents.CalibrationDateSeis), Now) > 335 And DateDiff(DateInterval.Day, CDate(publicEvents.CalibrationDateSeis), Now) < 365 Then
            Warnings &= "[Calibration Due Soon] "
        ElseIf DateDiff(DateInterval.Day, CDate(publicEvents.CalibrationDateSeis), Now) >= 365 Then
            Warnings &= "[Calibration Past Due] "
        End If

        ' Checks the calibration pulse at the end of each channel: 0 acoustic, 1 radial, 2
        ' vertical, 3 transverse. The peak-to-peak span of that stretch must be within ±5% of the
        ' expected size. Otherwise a Low or High warning is added for that channel.
        Dim ofs As Integer
        For ofs = 0 To 3
            Dim up As Single = 0 'rate tolerance to high
            Dim down As Single = 0 'rate tolerance to low
            Dim testfactor As Single
            If ofs = 0 Then
                ' The acoustic pulse is expected to span CalMult, and each geophone pulse to span
                ' 0.5. For 0.5 the accepted band is 0.475 to 0.525.
                testfactor = 1 * publicEvents.CalMult
            Else
                testfactor = 0.5F
            End If
            ' Samples are read from index Samples-50 to Samples-10, which is 41 values. Wave must
            ' hold at least Samples-9 columns per channel. up and down start at 0, so the span
            ' always includes zero. For example, a maximum of 0.26 and a minimum of -0.23 give
            ' 0.49, which passes.
            For prob = 0 To 40
                If publicEvents.Wave(ofs, publicEvents.Samples - 50 + prob) > up Then
                    up = publicEvents.Wave(ofs, publicEvents.Samples - 50 + prob)
                End If
                If publicEvents.Wave(ofs, publicEvents.Samples - 50 + prob) < down Then
                    down = publicEvents.Wave(ofs, publicEvents.Samples - 50 + prob)
                End If
            Next
            ' If the span is inside the band, neither branch runs and that channel adds no
            ' warning.
            If up - down < 0.95 * testfactor Then
                If ofs = 0 Then Warnings &= "[A Self Test Low] "
                If ofs = 1 Then Warnings &= "[R Self Test Low] "
                If ofs = 2 Then Warnings &= "[V Self Test Low] "
                If ofs = 3 Then Warnings &= "[T Self Test Low] "
            ElseIf up - down > 1.05 * testfactor Then
                If ofs = 0 Then Warnings &= "[A Self Test High] "
                If ofs = 1 Then Warnings &= "[R Self Test High] "
                If ofs = 2 Then Warnings &= "[V Self Test High] "
                If ofs = 3 Then Warnings &= "[T Self Test High] "
            End If
        Next

        ' Passing the values through Format and then CSng rounds each peak to the display
        ' precision of UnitsFormat before the grid gets it. Rebuilding the date from short-date
        ' text plus HH:mm drops the seconds.
        SetGrid(DataSN, CStr(dr("Description")), DownloadEvent, CDate(Format(publicEvents.RecordDate, "short date") & " " & Format(publicEvents.RecordDate, "HH:mm")), CSng(Format(publicEvents.MaxAmp(1), My.Settings.UnitsFormat)), CSng(Format(publicEvents.MaxAmp(2), My.Settings.UnitsFormat)), CSng(Format(publicEvents.MaxAmp(3), My.Settings.UnitsFormat)), CSng(Acoustic), Warnings)

        'Create the summary event list
        dsEvents.Tables(0).Rows.Add(DataSN, DownloadEvent, Format(publicEvents.RecordDate, "short date") & " " & Format(publicEvents.RecordDate, "HH:mm"), Format(publicEvents.MaxAmp(1), My.Settings.UnitsFormat), Format(publicEvents.MaxAmp(2), My.Settings.UnitsFormat), Format(publicEvents.MaxAmp(3), My.Settings.UnitsFormat), Acoustic, Warnings)

        ' The whole event table is rewritten to the XML file after each event, so the file always
        ' matches dsEvents. Any write error is ignored without being logged.
        Try 'Save the event data to the xml file
            Dim writer As New IO.StreamWriter(My.Settings.AutoReceiveDataPath & "AutoReceiveEvents.xml")
            writer.Write(dsEvents.GetXml)
            writer.Flush()
            writer.Close()
        Catch ex As Exception

        End Try

        'Send the SMS  message if required
        If Not IsDBNull(dr("SendSMS")) Then
            ' SendSMS starts True and is cleared by any gate that fails: peak below the seismic
            ' trigger, acoustic value below the acoustic trigger, or a time outside the allowed
            ' window. Empty trigger fields and non-date time fields are skipped.
            If dr("SendSMS") = True Then
                SendSMS = True
                Try
                    ' The acoustic trigger is compared with Acoustic in the current AirUnits, so
                    ' the stored trigger has to use the same unit.
                    If dr("SMSSeismicTrigger").ToString.Length > 0 Then
                        If highest < dr("SMSSeismicTrigger") Then
                            SendSMS = False
                        End If
                    End If
                    If dr("SMSAcousticTrigger").ToString.Length > 0 Then
                        If CSng(Acoustic) < dr("SMSAcousticTrigger") Then
                            SendSMS = False
                        End If
                    End If
                    If IsDate(dr("SMSStartTime")) Then
                        ' The times are compared as zero-padded 24-hour "HH:mm" strings, which
                        ' sort in clock order. For example, an event at "06:30" with a start of
                        ' "07:00" is suppressed. Start and end are checked separately, so an event
                        ' passes only when the start is not later than its time and the end is not
                        ' earlier.
                        If Format(publicEvents.RecordDate, "HH:mm") < Format(CDate(dr("SMSStartTime")), "HH:mm") Then
                            SendSMS = False
                        End If
                    End If
                    If IsDate(dr("SMSEndTime")) Then
                        If Format(publicEvents.RecordDate, "HH:mm") > Format(CDate(dr("SMSEndTime")), "HH:mm") Then
                            SendSMS = False
                        End If
                    End If
                Catch ex As Exception
                    SendSMS = False
                    SetText("Error sending SMS - " & ex.Message & vbCrLf)
                End Try
                ' A failed gate check sets SendSMS to False in the Catch block, so an error there
                ' means no message is sent.
                If SendSMS = True And dr("SMSAddresses").ToString <> Nothing Then
                    ' The SMS is one compact line. It holds the serial number, description,
                    ' three-digit event, date and time, each axis peak with its frequency, the
                    ' vector sum, and the acoustic value with its unit.
                    MessageText = "SN:" & Format(DataSN, "0") & " " & Trim(CStr(dr("Description"))) & " "
                    MessageText &= "E:" & Format(DownloadEvent, "000") & " "
                    MessageText &= Format(publicEvents.RecordDate, "short date") & " " & Format(publicEvents.RecordDate, "HH:mm") & " "
                    MessageText &= "R:" & Format(publicEvents.MaxAmp(1), My.Settings.UnitsFormat) & " " & Format(publicEvents.MaxHz(1), "0.0") & " Hz "
                    MessageText &= "V:" & Format(publicEvents.MaxAmp(2), My.Settings.UnitsFormat) & " " & Format(publicEvents.MaxHz(2), "0.0") & " Hz "
                    MessageText &= "T:" & Format(publicEvents.MaxAmp(3), My.Settings.UnitsFormat) & " " & Format(publicEvents.MaxHz(3), "0.0") & " Hz "
                    MessageText &= "VS:" & Format(publicEvents.MaxAmp(4), My.Settings.UnitsFormat) & " "
                    If publicEvents.MaxAmp(0) = 0 Then
                        MessageText &= "A:0 dB"
                    Else
                        Select Case My.Settings.AirUnits
                            Case 0 ' dB
                                MessageText &= "A:" & Acoustic & " dB @ " & Format(publicEvents.MaxHz(0), "0.0") & " Hz" 'In decibels
                            Case 1 'Millibars
                                MessageText &= "A:" & Acoustic & " Mb @ " & Format(publicEvents.MaxHz(0), "0.0") & " Hz" 'In Millibars
                            Case 2 'PSI (Lbs/Sq In)
                                MessageText &= "A:" & Acoustic & " psi @ " & Format(publicEvents.MaxHz(0), "0.0") & " Hz" 'In PSI
                            Case 3 ' Pascals
                                MessageText &= "A:" & Acoustic & " Pa @ " & Format(publicEvents.MaxHz(0), "0.0") & " Hz" 'In Pascals
                        End Select
                    End If
                    'Send the SMS message
                    SetText("Sending SMS message" & vbCrLf)
                    ' Without a serial modem, the text goes out as plain email through the SMTP
                    ' settings, one recipient per semicolon-separated entry in SMSAddresses.
                    If My.Settings.UseSerialSMS = False Then
                        Dim message As New System.Net.Mail.MailMessage
                        message.From = New System.Net.Mail.MailAddress(My.Settings.EmailSender)
                        message.Subject = "Seismograph Data"
                        message.Body = MessageText
                        ' Every piece is passed to MailAddress unchanged, so a trailing ';' or a
                        ' space around an address makes the constructor fail. Nothing catches that
                        ' failure here.
                        Dim Addresses() As String = dr("SMSAddresses").ToString.Split(";")
                        For i As Integer = 0 To Addresses.Length - 1
                            message.To.Add(New System.Net.Mail.MailAddress(Addresses(i)))
                        Next
                        Dim mailClient As New System.Net.Mail.SmtpClient(My.Settings.EmailSMTP, My.Settings.EmailPort)
                        ' Credentials are set only when the checkbox is ticked and both user name
                        ' and password are non-empty. Otherwise the client keeps its default
                        ' credentials.
                        If CheckBoxUseAuthentication.Checked Then
                            If My.Settings.EmailUserName.Length = 0 Or My.Settings.EmailPassword.Length = 0 Then
                                'Must send a valid user name and password with the email
                            Else
                                Dim Credentials As New System.Net.NetworkCredential(My.Settings.EmailUserName, My.Settings.EmailPassword)
                                mailClient.UseDefaultCredentials = False
                                mailClient.Credentials = Credentials
                            End If
                        End If
                        Try
                            mailClient.Send(message)
                        Catch ex As Exception
                            SetText(ex.Message & vbCrLf)
                        End Try
                        message.Dispose()
                    Else
                        ' The loop copies characters from SMSString and skips spaces. At each ';'
                        ' it sends the collected number, the text and Chr(26), which is Ctrl+Z and
                        ' marks the end of the message. Whatever follows the last ';' stays in
                        ' SMSListHolder for the prompt-and-reply exchange below.
                        Dim SMSString As String = ""
                        Dim SMSListHolder As String = ""
                        Dim CharIndex As Integer
                        Dim T1 As Single
                        Do
                            For CharIndex = 1 To Len(SMSString)
                                If Not Mid(SMSString, CharIndex, 1) = ";" And Not Mid(SMSString, CharIndex, 1) = " " Then
                                    SMSListHolder &= Mid(SMSString, CharIndex, 1)
                                ElseIf Mid(SMSString, CharIndex, 1) = ";" Then
                                    SerialPort2.Write(My.Settings.SerialSMSString & SMSListHolder & vbCr & MessageText & Chr(26) & vbCr)
                                    SMSListHolder = ""
                                End If
                            Next
                        Loop While CharIndex < Len(SMSString)
                        SetText("Sending SMS message" & vbCrLf)
                        If Len(SMSListHolder) > 0 Then
                            ' SerialPort2 is used when the SMS port differs from the receiving
                            ' port, and SerialPort1 when they are the same port. Both branches run
                            ' the same exchange.
                            If Not AutoSerialPort = SMSSerialPort Then
                                publicEvents.Counter = 0
                                ' The number command is sent and the code waits up to 30 seconds
                                ' for the '>' prompt, calling DoEvents while it waits. Counter is
                                ' raised before each try and the loop stops once it passes 3, so
                                ' up to four commands can go out. Only a prompt that arrives
                                ' within the first three tries leads to sending the text.
                                Do
                                    publicEvents.Counter += 1
                                    SerialPort2.DiscardInBuffer()
                                    SerialPort2.Write(My.Settings.SerialSMSString & SMSListHolder & vbCr)
                                    databuffer = ""
                                    ' The Timer function returns seconds since midnight, so T1
                                    ' marks the start of the current try.
                                    T1 = CSng(Microsoft.VisualBasic.DateAndTime.Timer)
                                    Do
                                        My.Application.DoEvents()
                                        If SerialPort2.BytesToRead > 0 Then databuffer = SerialPort2.ReadExisting
                                    Loop Until InStr(databuffer, ">") > 0 Or (Microsoft.VisualBasic.DateAndTime.Timer - T1) > 30
                                    'Exit after three attempts to get the data through
                                Loop Until InStr(databuffer, ">") > 0 Or publicEvents.Counter > 3
                                ' The text and Ctrl+Z are sent, and the code waits for "OK" until
                                ' 120 seconds after T1, which was taken at the last prompt try.
                                ' This wait does not call DoEvents. "SMS message sent" is logged
                                ' whether or not the OK arrived.
                                If publicEvents.Counter <= 3 Then
                                    databuffer = ""
                                    SerialPort2.DiscardInBuffer()
                                    SerialPort2.Write(MessageText & Chr(26) & vbCr)
                                    Do
                                        If SerialPort2.BytesToRead > 0 Then databuffer = SerialPort2.ReadExisting
                                    Loop Until InStr(databuffer, "OK") > 0 Or (Microsoft.VisualBasic.DateAndTime.Timer - T1) > 120
                                    SetText("SMS message sent" & vbCrLf)
                                Else : SetText("SMS message failed" & vbCrLf)
                                End If
                            Else
                                ' This is the same exchange on SerialPort1, for the case where SMS
                                ' shares the port that receives the data.
                                publicEvents.Counter = 0
                                Do
                                    publicEvents.Counter += 1
                                    SerialPort1.DiscardInBuffer()
                                    SerialPort1.Write(My.Settings.SerialSMSString & SMSListHolder & vbCr)
                                    databuffer = ""
                                    T1 = CSng(Microsoft.VisualBasic.DateAndTime.Timer)
                                    Do
                                        My.Application.DoEvents()
                                        If SerialPort1.BytesToRead > 0 Then databuffer = SerialPort1.ReadExisting
                                    Loop Until InStr(databuffer, ">") > 0 Or (Microsoft.VisualBasic.DateAndTime.Timer - T1) > 30
                                    'Exit after three attempts to get the data through
                                Loop Until InStr(databuffer, ">") > 0 Or publicEvents.Counter > 3
                                If publicEvents.Counter <= 3 Then
                                    databuffer = ""
                                    SerialPort1.DiscardInBuffer()
                                    SerialPort1.Write(MessageText & Chr(26) & vbCr)
                                    Do
                                        If SerialPort1.BytesToRead > 0 Then databuffer = SerialPort1.ReadExisting
                                    Loop Until InStr(databuffer, "OK") > 0 Or (Microsoft.VisualBasic.DateAndTime.Timer - T1) > 120
                                    SetText("SMS message sent" & vbCrLf)
                                Else : SetText("SMS message failed" & vbCrLf)
                                End If
                            End If
                        End If
                        ' Only the separate SMS port is closed and reopened after sending.
                        ' SerialPort1 is left open.
                        If Not AutoSerialPort = SMSSerialPort Then
                            If SerialPort2.IsOpen Then
                                SerialPort2.Close()
                                SerialPort2.Open()
                            End If
                        End If
                    End If
                End If
            End If
        End If

        'Save the SMS message if desired
        If Not IsDBNull(dr("SaveSMS")) Then
            ' The gates here only change SendSMS. The text file below is written whatever they
            ' decide, and it overwrites any earlier SMS file of the same name.
            If dr("SaveSMS") = True Then
                Try
                    ' The SMS text is rebuilt here because MessageText is set only when the SMS
                    ' was actually sent above.
                    If dr("SMSSeismicTrigger").ToString.Length > 0 Then
                        If highest < dr("SMSSeismicTrigger") Then
                            SendSMS = False
                        End If
                    End If
                    If dr("SMSAcousticTrigger").ToString.Length > 0 Then
                        If CSng(Acoustic) < dr("SMSAcousticTrigger") Then
                            SendSMS = False
                        End If
                    End If
                    If IsDate(dr("SMSStartTime")) Then
                        If Format(publicEvents.RecordDate, "HH:mm") < Format(CDate(dr("SMSStartTime")), "HH:mm") Then
                            SendSMS = False
                        End If
                    End If
                    If IsDate(dr("SMSEndTime")) Then
                        If Format(publicEvents.RecordDate, "HH:mm") > Format(CDate(dr("SMSEndTime")), "HH:mm") Then
                            SendSMS = False
                        End If
                    End If
                    MessageText = "SN:" & Format(DataSN, "0") & " " & Trim(CStr(dr("Description"))) & " "
                    MessageText &= "E:" & Format(DownloadEvent, "000") & " "
                    MessageText &= Format(publicEvents.RecordDate, "short date") & " " & Format(publicEvents.RecordDate, "HH:mm") & " "
                    MessageText &= "R:" & Format(publicEvents.MaxAmp(1), My.Settings.UnitsFormat) & " " & Format(publicEvents.MaxHz(1), "0.0") & " Hz "
                    MessageText &= "V:" & Format(publicEvents.MaxAmp(2), My.Settings.UnitsFormat) & " " & Format(publicEvents.MaxHz(2), "0.0") & " Hz "
                    MessageText &= "T:" & Format(publicEvents.MaxAmp(3), My.Settings.UnitsFormat) & " " & Format(publicEvents.MaxHz(3), "0.0") & " Hz "
                    MessageText &= "VS:" & Format(publicEvents.MaxAmp(4), My.Settings.UnitsFormat) & " "
                    If publicEvents.MaxAmp(0) = 0 Then
                        MessageText &= "A:0 dB"
                    Else
                        Select Case My.Settings.AirUnits
                            Case 0 ' dB
                                MessageText &= "A:" & Acoustic & " dB @ " & Format(publicEvents.MaxHz(0), "0.0") & " Hz" 'In decibels
                            Case 1 'Millibars
                                MessageText &= "A:" & Acoustic & " Mb @ " & Format(publicEvents.MaxHz(0), "0.0") & " Hz" 'In Millibars
                            Case 2 'PSI (Lbs/Sq In)
                                MessageText &= "A:" & Acoustic & " psi @ " & Format(publicEvents.MaxHz(0), "0.0") & " Hz" 'In PSI
                            Case 3 ' Pascals
                                MessageText &= "A:" & Acoustic & " Pa @ " & Format(publicEvents.MaxHz(0), "0.0") & " Hz" 'In Pascals
                        End Select
                    End If
                    ' The SMS folder value is joined directly to the name, so it needs its own
                    ' trailing separator. A failure is logged and sets SendSMS to False.
                    My.Computer.FileSystem.WriteAllText(dr("SMSFolder") + FileName + "SMS.txt", MessageText, False)
                Catch ex As Exception
                    SendSMS = False
                    SetText("Error saving SMS - " & ex.Message & vbCrLf)
                End Try
            End If
        End If

        Path = "" 'Create the image
        'Export image/data if desired
        If Not IsDBNull(dr("CreateImage")) Or Not IsDBNull(dr("UploadImage")) Or Not IsDBNull(dr("UploadData")) Then
            If dr("CreateImage") = True Or dr("UploadImage") = True Or dr("UploadData") = True Then
                publicEvents.UseStoredHeadings = True
                'Set the heading to the saved text.
                Dim G As Graphics = Nothing
                ' The None and FFT flags pick Process_Type 0 or 1, and anything else gives 2.
                ' Process_Type is set back to 0 once the page is drawn.
                If dr("None") Then
                    publicEvents.Process_Type = 0
                ElseIf dr("FFT") Then
                    publicEvents.Process_Type = 1
                Else : publicEvents.Process_Type = 2
                End If
                ' The displayed window is copied from the recorded window, so the whole recorded
                ' span is drawn.
                publicEvents.DisplayedWindowLeft = publicEvents.Window_Left
                publicEvents.DisplayedWindowRight = publicEvents.Window_Right
                publicEvents.DisplayedWindowWidth = publicEvents.Window_Right - publicEvents.Window_Left
                ' Margins come from My.Settings and are written onto the default page settings of
                ' docToPrint itself, so they also apply to later printing with that document.
                Dim ps As Printing.PageSettings = Nothing
                ps = docToPrint.DefaultPageSettings
                ps.Margins.Left = My.Settings.ReportMarginLeft
                ps.Margins.Right = My.Settings.ReportMarginRight
                ps.Margins.Bottom = My.Settings.ReportMarginBottom
                ps.Margins.Top = My.Settings.ReportMarginTop
                ps.Landscape = My.Settings.ReportLandscape
                Dim bm_print As Bitmap
                If Not ps.Landscape Then
                    ' Page sizes and margins are in hundredths of an inch. For example, a 850 ×
                    ' 1100 page with 100 on every margin and DPI 2 gives a 2100 × 2600 bitmap. In
                    ' landscape, width and height are swapped.
                    bm_print = New Bitmap(CInt((ps.PaperSize.Width + ps.Margins.Left + ps.Margins.Right) * My.Settings.DPI), CInt((ps.PaperSize.Height + ps.Margins.Top + ps.Margins.Bottom) * My.Settings.DPI)) 'This size complies with my home laser printer.  Part of setting margins.
                Else
                    bm_print = New Bitmap(CInt((ps.PaperSize.Height + ps.Margins.Top + ps.Margins.Bottom) * My.Settings.DPI), CInt((ps.PaperSize.Width + ps.Margins.Left + ps.Margins.Right) * My.Settings.DPI))
                End If
                ' 96 times DPI, for example 192 when DPI is 2, matches the scaling of the pixel
                ' size above.
                bm_print.SetResolution(CSng(My.Settings.DPI * 96), CSng(My.Settings.DPI * 96))
                G = Graphics.FromImage(bm_print)
                G.Clear(Color.White) 'This line is only used to "erase" the background for the preview.  It can be commented out if you want
                G.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit 'This MUST be cleared for the "highest" quality image.
                G.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality 'This sets the graphics to the best quality for saving.
                DrawLogo(Nothing, G, docToPrint)
                DoPrint(Nothing, 0, docToPrint, Me)
                ' GlobalImage is drawn into the page bitmap at the left and top margins, scaled by
                ' DPI.
                G.DrawImage(GlobalImage, New Point(CInt(ps.Margins.Left * My.Settings.DPI), CInt(ps.Margins.Top * My.Settings.DPI)))
                ps = Nothing

                ' Process_Type is reset so the next event starts from the no-processing mode.
                publicEvents.Process_Type = 0

                ' An image type shorter than three characters is replaced by "jpeg" in the row
                ' itself, so the change carries over to later events from this unit.
                If dr("ImageType").ToString.Length < 3 Then dr("ImageType") = "jpeg"

                If Not IsDBNull(dr("CreateImage")) Then
                    If dr("CreateImage") = True Then
                        ' An empty folder gives a path with no directory part. Any other folder
                        ' has a backslash added to the stored row value if it lacks one.
                        If dr("ImageFolder").ToString.Length = 0 Then
                            'Then same directory as data file
                        ElseIf Strings.Right(CStr(dr("ImageFolder")), 1) <> "\" Then
                            dr("ImageFolder") += "\"
                        End If
                        ' Both branches build the same name: the image name, the three-digit event
                        ' and the ImageType as extension.
                        If dr("AppendEvent") = True And dr("ImageName").ToString.Length > 0 Then
                            Path = dr("ImageFolder") + Image + Format(DownloadEvent, "000") + "." + dr("ImageType")
                        Else
                            Path = dr("ImageFolder") + Image + Format(DownloadEvent, "000") + "." + dr("ImageType")
                        End If
                        ' GDI+ writes the file itself, so it gets the path with the system's separators.
                        Path = Path.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
                        SetText("Image created: " & Path & vbCrLf)
                        ' The file is saved in the format named by ImageType.
                        Select Case dr("ImageType")
                            Case "bmp"
                                bm_print.Save(Path, System.Drawing.Imaging.ImageFormat.Bmp)
                            Case "emf"
                                bm_print.Save(Path, System.Drawing.Imaging.ImageFormat.Emf)
                            Case "exif"
                                bm_print.Save(Path, System.Drawing.Imaging.ImageFormat.Exif)
                            Case "gif"
                                bm_print.Save(Path, System.Drawing.Imaging.ImageFormat.Gif)
                            Case "jpeg"
                                bm_print.Save(Path, System.Drawing.Imaging.ImageFormat.Jpeg)
                            Case "png"
                                bm_print.Save(Path, System.Drawing.Imaging.ImageFormat.Png)
                            Case "tiff"
                                bm_print.Save(Path, System.Drawing.Imaging.ImageFormat.Tiff)
                            Case "wmf"
                                bm_print.Save(Path, System.Drawing.Imaging.ImageFormat.Wmf)
                            ' An unknown type is saved as JPEG and the row is switched to "jpeg".
                            ' The file keeps the extension already in Path.
                            Case Else
                                dr("ImageType") = "jpeg"
                                bm_print.Save(Path, System.Drawing.Imaging.ImageFormat.Jpeg)
                        End Select
                    Else
                        ' When no image file is created, Path holds only the file name with no
                        ' folder. That value is what the email step tries to attach.
                        Path = CStr(Image & Format(DownloadEvent, "000") & ".") + dr("ImageType")
                    End If
                End If
                If Not IsDBNull(dr("UploadData")) Or Not IsDBNull(dr("UploadImage")) Then
                    If dr("UploadData") = True Or dr("UploadImage") = True Then
                        ' The upload bytes are always JPEG, whatever ImageType is. Both the FTP
                        ' upload and the Images table insert use uploadImage.
                        Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream()
                        bm_print.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                        uploadImage = ms.ToArray()
                    End If
                End If
                If Not IsDBNull(dr("UploadImage")) Then
                    If dr("UploadImage") = True Then
                        Try
                            ' RemoteFolder gets a trailing '/' in the row itself. An empty folder
                            ' puts the file directly under the server path.
                            If dr("RemoteFolder").ToString.Length = 0 Then
                                dr("RemoteFolder") = ""
                            ElseIf Strings.Right(CStr(dr("RemoteFolder")), 1) <> "/" Then
                                dr("RemoteFolder") += "/"
                            End If
                            ' The URL is Server + "/" + RemoteFolder + image name + event +
                            ' extension. For example, folder "events", image "Site", event 7 and
                            ' type png give Server/events/Site007.png.
                            Dim request As System.Net.FtpWebRequest = CType(System.Net.WebRequest.Create(dr("Server") + "/" + dr("RemoteFolder") + Image + Format(DownloadEvent, "000") + "." + dr("ImageType")), System.Net.FtpWebRequest)
                            request.Credentials = New System.Net.NetworkCredential(dr("UserName").ToString, dr("Password").ToString) 'Connect to the server
                            request.UseBinary = True 'Preferred method according to number of FTP sites I visited
                            request.Method = System.Net.WebRequestMethods.Ftp.UploadFile
                            ' The bytes are written straight to the request stream. Closing the
                            ' stream completes the upload.
                            Dim StreamUpload As Stream = request.GetRequestStream()
                            StreamUpload.Write(uploadImage, 0, uploadImage.Length)
                            StreamUpload.Close()
                            SetText("Image stored to website: " + dr("Server") + "/" + dr("RemoteFolder") + Image + Format(DownloadEvent, "000") + "." + dr("ImageType") + vbCrLf)
                        Catch ex As Exception
                            SetText("Image creation failed - " + ex.Message + vbCrLf)
                        End Try
                    End If
                End If
            End If
        End If

        Try 'Upload to server if desired
            If Not IsDBNull(dr("UploadData")) Then
                If dr("UploadData") = True Then
                    ' Server, user and password must each be longer than two characters before any
                    ' database work starts.
                    If dr("DataServer").ToString.Length > 2 And dr("DataUser").ToString.Length > 2 And dr("DataPassword").ToString.Length > 2 Then
                        ' The connection is closed first because ConnectionString cannot be
                        ' changed on an open SqlConnection.
                        If conn.State = ConnectionState.Open Then conn.Close()
                        conn.ConnectionString = "Data Source=" & dr("DataServer") & ";Initial Catalog=ClientData;User ID=" + dr("DataUser") + ";Password=" + dr("DataPassword")
                        Dim command As SqlCommand
                        ' The VALUES list is positional, so the column order of the Data table
                        ' must match it. The peaks are stored as display-formatted strings.
                        command = New SqlCommand("INSERT INTO Data VALUES (@ClientID, @StationID, @Event, @RecordDate, @Radial, @RadialHz, @Vertical, @VerticalHz, @Transverse, @TransverseHz, @Acoustic, @AcousticHz)", conn)
                        command.Parameters.AddWithValue("@ClientID", dr("ClientID"))
                        command.Parameters.AddWithValue("@StationID", dr("StationID"))
                        command.Parameters.AddWithValue("@Event", DownloadEvent)
                        command.Parameters.AddWithValue("@RecordDate", CStr(publicEvents.RecordDate))
                        command.Parameters.AddWithValue("@Radial", Format(publicEvents.MaxAmp(1), My.Settings.UnitsFormat))
                        command.Parameters.AddWithValue("@RadialHz", Format(publicEvents.MaxHz(1), "0.0"))
                        command.Parameters.AddWithValue("@Vertical", Format(publicEvents.MaxAmp(2), My.Settings.UnitsFormat))
                        command.Parameters.AddWithValue("@VerticalHz", Format(publicEvents.MaxHz(2), "0.0"))
                        command.Parameters.AddWithValue("@Transverse", Format(publicEvents.MaxAmp(3), My.Settings.UnitsFormat))
                        command.Parameters.AddWithValue("@TransverseHz", Format(publicEvents.MaxHz(3), "0.0"))
                        command.Parameters.AddWithValue("@Acoustic", Acoustic)
                        command.Parameters.AddWithValue("@AcousticHz", Format(publicEvents.MaxHz(0), "0.0"))
                        If conn.State = ConnectionState.Closed Then conn.Open()
                        command.Connection = conn
                        command.ExecuteNonQuery()

                        command = New SqlCommand("INSERT INTO Images VALUES (@ClientID, @StationID, @Event, @RecordDate, @Image)", conn)
                        command.Parameters.AddWithValue("@ClientID", dr("ClientID"))
                        command.Parameters.AddWithValue("@StationID", dr("StationID"))
                        command.Parameters.AddWithValue("@Event", DownloadEvent)
                        command.Parameters.AddWithValue("@RecordDate", CStr(publicEvents.RecordDate))
                        ' This insert sends the JPEG bytes from the image step. UploadData being
                        ' True also makes that step run, so the bytes belong to this event.
                        command.Parameters.Add("@Image", SqlDbType.Image, uploadImage.Length).Value = uploadImage
                        If conn.State = ConnectionState.Closed Then conn.Open()
                        command.Connection = conn
                        command.ExecuteNonQuery()
                        conn.Close()
                        SetText("Data uploaded to database" & vbCrLf)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure in either insert closes the connection and logs the message, and the
            ' email step still runs.
            conn.Close()
            SetText("Data upload to database failed - " & ex.Message & vbCrLf)
        End Try

        If Not IsDBNull(dr("SendEmail")) Then
            If dr("SendEmail") = True Then
                ' The email gates work like the SMS gates, using the Email threshold and time
                ' fields of the same row.
                SendEmail = True
                Try
                    If dr("EmailSeismicTrigger").ToString.Length > 0 Then
                        If highest < dr("EmailSeismicTrigger") Then
                            SendEmail = False
                        End If
                    End If
                    If dr("EmailAcousticTrigger").ToString.Length > 0 Then
                        If CSng(Acoustic) < dr("EmailAcousticTrigger") Then
                            SendEmail = False
                        End If
                    End If
                    ' The times are compared as zero-padded "HH:mm" strings, as for the SMS gates.
                    If IsDate(dr("EmailStartTime")) Then
                        If Format(publicEvents.RecordDate, "HH:mm") < Format(CDate(dr("EmailStartTime")), "HH:mm") Then
                            SendEmail = False
                        End If
                    End If
                    If IsDate(dr("EmailEndTime")) Then
                        If Format(publicEvents.RecordDate, "HH:mm") > Format(CDate(dr("EmailEndTime")), "HH:mm") Then
                            SendEmail = False
                        End If
                    End If
                Catch ex As Exception
                    SendEmail = False
                    SetText("Error sending email - " & ex.Message & vbCrLf)
                End Try
                If SendEmail = True And dr("EmailAddresses").ToString <> Nothing Then
                    'Format the email
                    MessageText = ""
                    ' The body is a multi-line report. It starts with the description, the
                    ' upper-case data file name and the event number taken from the header.
                    If Len(dr("Description")) > 0 Then MessageText += dr("Description") + vbLf
                    MessageText &= UCase(PathFolder) & vbLf
                    MessageText &= "Event: " & publicEvents.EventNumber & vbLf
                    MessageText &= "Date: " & Format(publicEvents.RecordDate, "short date") & vbLf
                    MessageText &= "Time: " & Format(publicEvents.RecordDate, "HH:mm") & vbLf
                    If publicEvents.MaxAmp(0) > 0 Then
                        Select Case My.Settings.AirUnits
                            Case 0 ' dB
                                MessageText &= "Acoustic:" & Acoustic & " dB @ " & Format(publicEvents.MaxHz(0), "0.0") & " Hz" & vbLf
                            Case 1 'Millibars
                                MessageText &= "Acoustic:" & Acoustic & " Mb @ " & Format(publicEvents.MaxHz(0), "0.0") & " Hz" & vbLf
                            Case 2 'PSI (Lbs/Sq In)
                                MessageText &= "Acoustic:" & Acoustic & " psi @ " & Format(publicEvents.MaxHz(0), "0.0") & " Hz" & vbLf
                            Case 3 ' Pascals
                                MessageText &= "Acoustic:" & Acoustic & " Pa @ " & Format(publicEvents.MaxHz(0), "0.0") & " Hz" & vbLf
                        End Select
                    Else : MessageText &= "Acoustic: 0 dB" & vbLf
                    End If
                    MessageText &= "Radial: " & Format(publicEvents.MaxAmp(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(publicEvents.MaxHz(1), "0.0") & " Hz" & vbLf
                    MessageText &= "Vertical: " & Format(publicEvents.MaxAmp(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(publicEvents.MaxHz(2), "0.0") & " Hz" & vbLf
                    MessageText &= "Transverse: " & Format(publicEvents.MaxAmp(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(publicEvents.MaxHz(3), "0.0") & " Hz" & vbLf
                    MessageText &= "Vector Sum: " & Format(publicEvents.MaxAmp(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbLf
                    MessageText &= "Sample Rate: " & Format(publicEvents.SampleRate, "0") & vbLf
                    ' A 50-sample self test shows its duration with two decimals, for example 50 /
                    ' 1024 = 0.05 s. A normal event is rounded to whole seconds, for example 3072
                    ' / 1024 = 3 s.
                    If publicEvents.Duration = 50 Then 'Sample is a self test
                        MessageText &= "Duration: " & Format(publicEvents.Duration / publicEvents.SampleRate, "0.00") & "s" & vbLf
                    Else
                        MessageText &= "Duration: " & Format(publicEvents.Duration / publicEvents.SampleRate, "0") & "s" & vbLf
                        ' The pre-trigger length is fixed at 512 samples, the same value set at
                        ' the start. For example, at 1024 samples per second it is 0.50 s.
                        MessageText &= "Pre-Trigger: " & Format(512 / publicEvents.SampleRate, "0.00") & "s" & vbLf
                    End If
                    ' The acoustic trigger is always labelled dB, whatever AirUnits is set to.
                    MessageText &= "Acoustic Trigger: " & Format(publicEvents.AirTrig, "0") & " dB" & vbLf
                    MessageText &= "Seismic Trigger: " & Format(publicEvents.SeisTrig, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbLf
                    MessageText &= "Battery: " & Format(publicEvents.Voltage, "0.0") & " Volts" & vbLf
                    MessageText &= "Serial Number: " & Format(DataSN, "0") & vbLf & vbLf

                    'Now actually send the freaking email!
                    Dim message As New System.Net.Mail.MailMessage
                    message.From = New System.Net.Mail.MailAddress(My.Settings.EmailSender)
                    message.Subject = "Seismograph Data S/N " & Format(DataSN, "0") & " " & dr("Description") & " " & Format(publicEvents.RecordDate, "short date") & " " & Format(publicEvents.RecordDate, "HH:mm")
                    message.Body = MessageText
                    Dim Addresses() As String = dr("EmailAddresses").ToString.Split(";")
                    For i As Integer = 0 To Addresses.Length - 1
                        message.To.Add(New System.Net.Mail.MailAddress(Addresses(i)))
                    Next
                    ' The attachment is Path as left by the image section. That is a full path
                    ' when the image file was created there.
                    If dr("EmailImage") Then
                        message.Attachments.Add(New System.Net.Mail.Attachment(Path))
                    End If
                    Dim mailClient As New System.Net.Mail.SmtpClient(My.Settings.EmailSMTP, My.Settings.EmailPort)
                    ' Credentials are set only when the checkbox is ticked and both user name and
                    ' password are present. The "Sending email" log line is written only after
                    ' Send returns without error.
                    If CheckBoxUseAuthentication.Checked Then
                        If My.Settings.EmailUserName.Length = 0 Or My.Settings.EmailPassword.Length = 0 Then
                            'Must send a valid user name and password with the email
                        Else
                            Dim Credentials As New System.Net.NetworkCredential(My.Settings.EmailUserName, My.Settings.EmailPassword)
                            mailClient.UseDefaultCredentials = False
                            mailClient.Credentials = Credentials
                        End If
                    End If
                    Try
                        mailClient.Send(message)
                        SetText("Sending email" & vbCrLf)
                    Catch ex As Exception
                        SetText(ex.Message & vbCrLf)
                    End Try
                    message.Dispose()
                End If
            End If
        End If

    End Sub

End Class
